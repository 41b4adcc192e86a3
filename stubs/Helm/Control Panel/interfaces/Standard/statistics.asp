<!--#include file="../../include/system.asp"-->
<%
' Stand-in for a Helm theme's statistics.asp (Standard theme): lists the domain's statistics.
Dim oStats, rsStats
Set oStats = Server.CreateObject("HELM.CStatsInstal")
Set rsStats = oStats.Search(Username, Password, , DomainID, , SVRCT_SMARTERSTATS2)
Do While Not rsStats.EOF
	Response.Write rsStats("ServiceSetId") & "<br>"
	rsStats.MoveNext
Loop
rsStats.Close
%>
