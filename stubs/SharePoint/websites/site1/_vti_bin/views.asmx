<%@ WebService Language="vb" Class="SharePoint.Views" %>
