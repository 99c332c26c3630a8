<%@ Page Title="My Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="UserProfile.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.UserProfile" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>My Profile</h2>
    <asp:Button ID="Button1" runat="server" Text="Edit Profile" />
    <asp:Button ID="Button2" runat="server" Text="My Gallery" />
    <div>
        <asp:Image ID="imgprofilepicture" runat="server" ImageUrl="~/Images/placeholder.png" Width="150px" AlternateText="Profile picture" />
        <h3><asp:Label ID="lblfirstname" runat="server" /> <asp:Label ID="lbllastname" runat="server" /></h3>
        Member since: <asp:Label ID="lblregistrationdate" runat="server" /><br />
        <asp:Label ID="Label2" runat="server" Text="Posts added:" /> <asp:Label ID="lblpostsAdded" runat="server" Text="0" />
        <asp:Button ID="btnuserPostsAdded" runat="server" Text="View My Posts" /><br />
        <asp:Label ID="Label1" runat="server" Text="Discussions added:" /> <asp:Label ID="lbldiscussionsadded" runat="server" Text="0" />
        <asp:Button ID="btnuserDiscussionsAdded" runat="server" Text="View My Discussions" />
        <table>
            <tr><td>Date of birth:</td><td><asp:Label ID="lbldob" runat="server" /></td></tr>
            <tr><td>Gender:</td><td><asp:Label ID="lblgender" runat="server" /></td></tr>
            <tr><td>City:</td><td><asp:Label ID="lblcity" runat="server" /></td></tr>
            <tr><td>Favourite colour:</td><td><asp:Label ID="lblfavouritecolour" runat="server" /></td></tr>
            <tr><td>Max speed driven:</td><td><asp:Label ID="lblmaxspeeddriven" runat="server" /></td></tr>
            <tr><td>Preferred fuel:</td><td><asp:Label ID="lblpreferedfuel" runat="server" /></td></tr>
            <tr><td>Preferred litre:</td><td><asp:Label ID="lblpreferedlitre" runat="server" /></td></tr>
        </table>
        <h3>About Me</h3>
        <asp:TextBox ID="txtaboutme" runat="server" TextMode="MultiLine" ReadOnly="True" Rows="4" Columns="50" />
        <h3>X6 Cars Driven</h3>
        <asp:TextBox ID="txtexperience" runat="server" TextMode="MultiLine" ReadOnly="True" Rows="4" Columns="50" />
        <h3>Contact Details</h3>
        <table>
            <tr><td>Address 1:</td><td><asp:Label ID="lbladdress1" runat="server" /></td></tr>
            <tr><td>Address 2:</td><td><asp:Label ID="lbladdress2" runat="server" /></td></tr>
            <tr><td>Town:</td><td><asp:Label ID="lbltown" runat="server" /></td></tr>
            <tr><td>City:</td><td><asp:Label ID="lblcity2" runat="server" /></td></tr>
            <tr><td>Postcode:</td><td><asp:Label ID="lblpostcode" runat="server" /></td></tr>
            <tr><td>Telephone:</td><td><asp:Label ID="lbltelno" runat="server" /></td></tr>
        </table>
    </div>
</asp:Content>
