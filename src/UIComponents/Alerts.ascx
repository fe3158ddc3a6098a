<%@ Control Language="C#" AutoEventWireup="false" CodeBehind="Alerts.ascx.vb" Inherits="UIComponents_Alerts" %>
