<%@ Page Title="Maintenance Posts" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="maintenancePosts.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.maintenancePosts" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <asp:FormView ID="FormView1" runat="server" DataKeyNames="MaintenanceDiscussionID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <h2><asp:Label ID="TitleLabel" runat="server" Text='<%# Eval("Title") %>' /></h2>
            Related website: <asp:HyperLink ID="WebsiteHyperLink" runat="server" NavigateUrl='<%# Eval("Website") %>' Text='<%# Eval("Website") %>' Target="_blank" /><br />
            Started on <asp:Label ID="DateCreatedLabel" runat="server" Text='<%# Eval("DateCreated") %>' />
        </ItemTemplate>
    </asp:FormView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT MaintenanceDiscussionID, Title, Website, DateCreated FROM Maintenance_Discussion WHERE MaintenanceDiscussionID = ?">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <ItemTemplate>
            <div class="post">
                <p><asp:Label ID="PostBodyLabel" runat="server" Text='<%# Eval("PostBody") %>' /></p>
                Posted by <asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' />
                on <asp:Label ID="DatePostedLabel" runat="server" Text='<%# Eval("DatePosted") %>' />
                at <asp:Label ID="TimePostedLabel" runat="server" Text='<%# Eval("TimePosted") %>' />
            </div>
        </ItemTemplate>
        <EmptyDataTemplate>No posts yet.</EmptyDataTemplate>
        <LayoutTemplate>
            <div runat="server" id="itemPlaceholder" />
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Maintenance_Posts.PostBody, Maintenance_Posts.DatePosted, Maintenance_Posts.TimePosted, Users.Username FROM Maintenance_Posts INNER JOIN Users ON Maintenance_Posts.UserIDFK = Users.pId WHERE Maintenance_Posts.MaintenanceDisIDFK = ? ORDER BY Maintenance_Posts.ID">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
