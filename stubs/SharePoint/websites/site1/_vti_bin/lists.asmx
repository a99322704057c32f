<%@ WebService Language="vb" Class="SharePoint.Lists" %>
