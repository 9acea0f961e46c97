<%@ WebService Language="VB" Class="CalvoDorService.Service, CalvoDorService" %>
