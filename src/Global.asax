<%@ Application Language="C#" CodeBehind="Global.asax.vb" Inherits="Global_asax" %>
