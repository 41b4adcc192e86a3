<%
' Helm SmarterStats Password Changer: included from include\system.asp.
' SSPPage is called from each theme's statistics.asp and links the password page beside it.
Sub SSPPage()
	Response.Write "<p><a href=""ssp_password.asp?DomainID=" & Server.URLEncode(DomainID) & """>Change the statistics password</a></p>"
End Sub
%>
