<%@ Control Language="C#" AutoEventWireup="false" CodeBehind="ToolBar.ascx.vb" Inherits="UIComponents_ToolBar" %>
