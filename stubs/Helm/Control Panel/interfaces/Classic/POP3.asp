<!--#include file="../../include/system.asp"-->
<%
' Stand-in for a Helm theme's POP3.asp (Classic theme): its presence marks this folder as a theme.
%>
