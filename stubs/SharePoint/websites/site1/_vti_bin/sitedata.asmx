<%@ WebService Language="vb" Class="SharePoint.SiteData" %>
