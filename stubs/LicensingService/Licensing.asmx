<%@ WebService Language="VB" Class="LicensingAPI" %>
