<%@ Page Title="Posts Added" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="userPostsAdded.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.userPostsAdded" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Posts added by <%: Request.QueryString("UserID") %></h2>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <div class="post">
                <p><asp:Label ID="PostBodyLabel" runat="server" Text='<%# Eval("PostBody") %>' /></p>
                Posted by <asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' />
                on <asp:Label ID="DatePostedLabel" runat="server" Text='<%# Eval("DatePosted") %>' />
                at <asp:Label ID="TimePostedLabel" runat="server" Text='<%# Eval("TimePosted") %>' />
                in <asp:HyperLink ID="DiscussionHyperLink" runat="server" NavigateUrl='<%# Eval("DiscussionIDFK", "posts.aspx?id={0}") %>' Text='<%# Eval("Title") %>' />
            </div>
        </ItemTemplate>
        <EmptyDataTemplate>No posts yet.</EmptyDataTemplate>
        <LayoutTemplate>
            <div runat="server" id="itemPlaceholder" />
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Posts.PostID, Posts.PostBody, Posts.DatePosted, Posts.TimePosted, Posts.DiscussionIDFK, Discussion.Title, Users.Username FROM (Posts INNER JOIN Users ON Posts.UserIDFK = Users.pId) INNER JOIN Discussion ON Posts.DiscussionIDFK = Discussion.DiscussionID WHERE Users.Username = ? ORDER BY Posts.PostID">
        <SelectParameters>
            <asp:QueryStringParameter Name="UserID" QueryStringField="UserID" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
