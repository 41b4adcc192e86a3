''' <summary>
''' A page of the wizard. Main shows one at a time and asks it for the pages before and after it.
''' </summary>
Public Interface SetupPage
    ''' <summary>
    ''' Raised by a page that moves the wizard on by itself, with the page that raised it.
    ''' </summary>
    Event GoNext(ByVal Page As System.Windows.Forms.Form)
    Function GetLastPage() As System.Windows.Forms.Form
    Function GetNextPage() As System.Windows.Forms.Form
    ReadOnly Property HasLastPage() As Boolean
    ReadOnly Property HasNextPage() As Boolean
End Interface
