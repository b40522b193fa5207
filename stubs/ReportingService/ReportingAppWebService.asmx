<%-- Stand-in for the reporting web service; the class is in bin/ReportingStandIn.dll. --%>
<%@ WebService Language="VB" Class="ReportingAppWebService" %>
