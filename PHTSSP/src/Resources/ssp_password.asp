<!--#include file="../../include/system.asp"-->
<%
' Helm SmarterStats Password Changer: sets a new statistics password for the domain that the
' statistics page shows, through the password changer component, with the same Username,
' Password and DomainID that statistics.asp uses.
Dim sMessage, oSSP
If Request.Form("NewPassword") <> "" Then
	Set oSSP = Server.CreateObject("NorleVio.HelmTools.SSP.ControlPanel")
	If oSSP.UpdatePassword(Username, Password, CLng(DomainID), Request.Form("NewPassword")) Then
		sMessage = "The statistics password has been changed."
	Else
		sMessage = "The statistics password could not be changed."
	End If
	Set oSSP = Nothing
End If
%>
<html>
<head><title>Statistics Password</title></head>
<body>
<h3>Change the statistics password</h3>
<p><%= Server.HTMLEncode(sMessage) %></p>
<form method="post" action="ssp_password.asp?DomainID=<%= Server.URLEncode(DomainID) %>">
New password: <input type="password" name="NewPassword">
<input type="submit" value="Change">
</form>
<p><a href="statistics.asp?DomainID=<%= Server.URLEncode(DomainID) %>">Back to statistics</a></p>
</body>
</html>
