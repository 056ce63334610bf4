<%@ Page Title="Kalender" MasterPageFile="~/Maincontainer.Master" AutoEventWireup="true" CodeBehind="Scheduler.aspx.vb" Inherits="WebServiceZeiterfassung.Scheduler" %>
<%@ Register Assembly="DevExpress.Web" Namespace="DevExpress.Web.ASPxScheduler" TagPrefix="dxwschs" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="CarsSchedulingDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:dbconnection %>"
        SelectCommand="SELECT s.ID, s.Datum, s.Datum_End, ISNULL(g.Bezeichnung, 'Ein-/Ausgestempelt') AS Bezeichnung, s.notiz FROM stempel s LEFT JOIN grund g ON g.ID = s.Grund WHERE s.BenutzerID = @BenutzerID AND s.status != 2"
        InsertCommand="INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, notiz) VALUES (@BenutzerID, @Datum, @Datum_End, 0, 1, @notiz); SELECT @ID = SCOPE_IDENTITY()">
        <SelectParameters>
            <asp:Parameter Name="BenutzerID" Type="Int32" />
        </SelectParameters>
        <InsertParameters>
            <asp:Parameter Name="BenutzerID" Type="Int32" />
            <asp:Parameter Name="Datum" Type="DateTime" />
            <asp:Parameter Name="Datum_End" Type="DateTime" />
            <asp:Parameter Name="notiz" Type="String" />
            <asp:Parameter Name="ID" Direction="Output" Type="Int32" Size="10" />
        </InsertParameters>
    </asp:SqlDataSource>
    <dxwschs:ASPxScheduler ID="ASPxScheduler1" runat="server" AppointmentDataSourceID="CarsSchedulingDataSource" OnAppointmentRowInserted="ASPxScheduler1_AppointmentRowInserted">
        <Storage>
            <Appointments>
                <Mappings AppointmentId="ID" Start="Datum" End="Datum_End" Subject="Bezeichnung" Description="notiz" />
            </Appointments>
        </Storage>
    </dxwschs:ASPxScheduler>
</asp:Content>
