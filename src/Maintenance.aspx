<%@ Page Title="Maintenance" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="Maintenance.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.Maintenance" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Maintenance</h2>
    <table>
        <tr>
            <td><asp:Image ID="Image1" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="Maintenance discussions" /><br />
                <asp:Button ID="btnmaintenance" runat="server" Text="Maintenance Discussions" /></td>
            <td><asp:Image ID="Image2" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="Maintenance gallery" /><br />
                <asp:Button ID="btnmaintenancegallery" runat="server" Text="Maintenance Gallery" /></td>
            <td><asp:Image ID="Image3" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="Videos" /><br />
                <asp:Button ID="btnmaintenancevideos" runat="server" Text="Videos" /></td>
        </tr>
    </table>
</asp:Content>
