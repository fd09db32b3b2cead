<%@ WebService Language="VB" Class="DataServer.Service1, DataServer" %>
