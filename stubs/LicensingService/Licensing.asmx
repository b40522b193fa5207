<%-- Stand-in for the licensing web service (always refuses); the class is in bin/LicensingStandIn.dll. --%>
<%@ WebService Language="VB" Class="LicensingAPI" %>
