<%@ Page Title="Auswertungen" MasterPageFile="~/Maincontainer.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="WebServiceZeiterfassung._Default" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Auswertungen</h2>
    <asp:BulletedList ID="DashboardListe" runat="server" DisplayMode="LinkButton">
        <asp:ListItem>Einzelnachweis</asp:ListItem>
        <asp:ListItem>Diagramm</asp:ListItem>
        <asp:ListItem>Tabelle</asp:ListItem>
        <asp:ListItem>Urlaubs- und Krankheits-Tage</asp:ListItem>
    </asp:BulletedList>
</asp:Content>
