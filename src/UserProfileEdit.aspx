<%@ Page Title="Edit Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="UserProfileEdit.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.UserProfileEdit" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Edit Profile</h2>
    <asp:Image ID="UserProfilePictureEdit" runat="server" ImageUrl="~/Images/placeholder.png" Width="150px" AlternateText="Profile picture" /><br />
    Profile picture: <asp:FileUpload ID="fupprofilepicture" runat="server" />
    <table>
        <tr><td>Title:</td><td><asp:DropDownList ID="ddltitle" runat="server">
            <asp:ListItem>Mr</asp:ListItem>
            <asp:ListItem>Mrs</asp:ListItem>
            <asp:ListItem>Miss</asp:ListItem>
            <asp:ListItem>Ms</asp:ListItem>
            <asp:ListItem>Dr</asp:ListItem>
        </asp:DropDownList></td></tr>
        <tr><td>First name:</td><td><asp:TextBox ID="txtfirstname" runat="server" /></td></tr>
        <tr><td>Last name:</td><td><asp:TextBox ID="txtlastname" runat="server" /></td></tr>
        <tr><td>Date of birth:</td><td><asp:TextBox ID="txtage1" runat="server" /></td></tr>
        <tr><td>Gender:</td><td><asp:DropDownList ID="ddlgender" runat="server">
            <asp:ListItem>Male</asp:ListItem>
            <asp:ListItem>Female</asp:ListItem>
        </asp:DropDownList></td></tr>
        <tr><td>Address 1:</td><td><asp:TextBox ID="txtaddress1" runat="server" /></td></tr>
        <tr><td>Address 2:</td><td><asp:TextBox ID="txtaddress2" runat="server" /></td></tr>
        <tr><td>Town:</td><td><asp:TextBox ID="txttown" runat="server" /></td></tr>
        <tr><td>City:</td><td><asp:TextBox ID="txtcity" runat="server" /></td></tr>
        <tr><td>Postcode:</td><td><asp:TextBox ID="txtpostcode" runat="server" /></td></tr>
        <tr><td>Telephone:</td><td><asp:TextBox ID="txttelephoneno" runat="server" /></td></tr>
        <tr><td>Favourite car colour:</td><td><asp:TextBox ID="txtfavcarcolour" runat="server" /></td></tr>
        <tr><td>Max speed driven:</td><td><asp:TextBox ID="txtmaxspeeddriven" runat="server" /></td></tr>
        <tr><td>Preferred fuel:</td><td><asp:DropDownList ID="ddlpreferedFuel" runat="server">
            <asp:ListItem>Petrol</asp:ListItem>
            <asp:ListItem>Diesel</asp:ListItem>
            <asp:ListItem>Hybrid</asp:ListItem>
        </asp:DropDownList></td></tr>
        <tr><td>Preferred litre:</td><td><asp:TextBox ID="txtlitre" runat="server" /></td></tr>
    </table>
    <h3>About Me</h3>
    <asp:TextBox ID="txtdescription" runat="server" TextMode="MultiLine" Rows="4" Columns="50" />
    <h3>X6 Cars Driven</h3>
    <asp:TextBox ID="txtexperience" runat="server" TextMode="MultiLine" Rows="4" Columns="50" /><br />
    <asp:Button ID="btnsubmit" runat="server" Text="Save" />
</asp:Content>
