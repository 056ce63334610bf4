<%@ Page Title="Auswertung" MasterPageFile="~/Maincontainer.Master" AutoEventWireup="false" CodeBehind="WebForm1.aspx.vb" Inherits="WebServiceZeiterfassung.WebForm1" %>
<%@ Register Assembly="DevExpress.Web" Namespace="DevExpress.Web" TagPrefix="dx" %>
<%@ Register Assembly="DevExpress.Dashboard" Namespace="DevExpress.DashboardWeb" TagPrefix="dx" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:LoginStatus ID="LoginStatus1" runat="server" LoginText="Anmelden" LogoutText="Abmelden" />
    <asp:Panel ID="AuthenticatedMessagePanel" runat="server">
        <p>Von <dx:ASPxDateEdit ID="ASPxDateEdit1" runat="server" AutoPostBack="true" />
        bis <dx:ASPxDateEdit ID="ASPxDateEdit3" runat="server" AutoPostBack="true" /></p>
        <dx:ASPxDashboardViewer ID="ASPxDashboardViewer1" runat="server" />
    </asp:Panel>
    <asp:Panel ID="AnonymousMessagePanel" runat="server">
        <p>Bitte melden Sie sich an.</p>
    </asp:Panel>
</asp:Content>
