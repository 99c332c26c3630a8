<%@ Page Title="Discussions" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="discussionForum.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.discussionForum" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Discussions</h2>
    <p>Log in to start a discussion or to post.</p>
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
        SelectCommand="SELECT Discussion.DiscussionID, Discussion.Title, Discussion.DateCreated, Users.Username FROM Discussion INNER JOIN Users ON Discussion.UserIDFK = Users.pId ORDER BY Discussion.DiscussionID DESC">
    </asp:SqlDataSource>
</asp:Content>
