<%
' Stand-in for Helm's include\system.asp: the include that every Control Panel page loads.
Const SVRCT_SMARTERSTATS2 = 27
%>
