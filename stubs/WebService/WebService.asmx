<%@ WebService Class="WebServiceStandIn.WebService" %>
