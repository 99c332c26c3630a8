<%@ Page Title="Discussions Added" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="userDiscussionsAdded.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.userDiscussionsAdded" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Discussions added by <%: Request.QueryString("UserID") %></h2>
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="DiscussionID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <tr>
                <td><asp:HyperLink ID="TitleHyperLink" runat="server" NavigateUrl='<%# Eval("DiscussionID", "posts.aspx?id={0}") %>' Text='<%# Eval("Title") %>' /></td>
                <td><asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' /></td>
                <td><asp:Label ID="DateCreatedLabel" runat="server" Text='<%# Eval("DateCreated") %>' /></td>
            </tr>
        </ItemTemplate>
        <EmptyDataTemplate>No discussions have been added.</EmptyDataTemplate>
        <LayoutTemplate>
            <table>
                <tr><th>Discussion</th><th>Started by</th><th>Date</th></tr>
                <tr runat="server" id="itemPlaceholder" />
            </table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Discussion.DiscussionID, Discussion.Title, Discussion.DateCreated, Users.Username FROM Discussion INNER JOIN Users ON Discussion.UserIDFK = Users.pId WHERE Users.Username = ? ORDER BY Discussion.DiscussionID DESC">
        <SelectParameters>
            <asp:QueryStringParameter Name="UserID" QueryStringField="UserID" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
