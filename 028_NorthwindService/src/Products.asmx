<%@ WebService Language="vb" CodeBehind="Products.asmx.vb" Class="NorthwindService.Products" %>
