<%@ WebService Language="VB" CodeBehind="SOAPHeaderService.asmx.vb" Class="WebServiceZeiterfassung.SOAPHeaderService" %>
