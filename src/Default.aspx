<%@ Page Language="C#" MasterPageFile="~/OutPatientMaster.master" Title="Outpatient" EnableEventValidation="false" %>
<asp:Content ContentPlaceHolderID="DoctorContentPlaceHolder" runat="server"></asp:Content>
