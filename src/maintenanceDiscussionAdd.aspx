<%@ Page Title="Add a Maintenance Discussion" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="maintenanceDiscussionAdd.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.maintenanceDiscussionAdd" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Maintenance Discussions</h2>
    Title: <asp:TextBox ID="txtMaintenanceDescription" runat="server" Width="400px" />
    <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtMaintenanceDescription" ErrorMessage="Please enter a title" ForeColor="Red" /><br />
    Related website: <asp:TextBox ID="txtrelatedwebsite" runat="server" Width="400px" /><br />
    <asp:Button ID="btnsubmit" runat="server" Text="Add Discussion" />
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="MaintenanceDiscussionID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <tr>
                <td><asp:HyperLink ID="TitleHyperLink" runat="server" NavigateUrl='<%# Eval("MaintenanceDiscussionID", "maintenancePostsAdd.aspx?id={0}") %>' Text='<%# Eval("Title") %>' /></td>
                <td><asp:HyperLink ID="WebsiteHyperLink" runat="server" NavigateUrl='<%# Eval("Website") %>' Text='<%# Eval("Website") %>' Target="_blank" /></td>
                <td><asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' /></td>
                <td><asp:Label ID="DateCreatedLabel" runat="server" Text='<%# Eval("DateCreated") %>' /></td>
            </tr>
        </ItemTemplate>
        <EmptyDataTemplate>No maintenance discussions have been added.</EmptyDataTemplate>
        <LayoutTemplate>
            <table>
                <tr><th>Discussion</th><th>Related website</th><th>Started by</th><th>Date</th></tr>
                <tr runat="server" id="itemPlaceholder" />
            </table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Maintenance_Discussion.MaintenanceDiscussionID, Maintenance_Discussion.Title, Maintenance_Discussion.Website, Maintenance_Discussion.DateCreated, Users.Username FROM Maintenance_Discussion INNER JOIN Users ON Maintenance_Discussion.UserIDFK = Users.pId ORDER BY Maintenance_Discussion.MaintenanceDiscussionID DESC">
    </asp:SqlDataSource>
</asp:Content>
