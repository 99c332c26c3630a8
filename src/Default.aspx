<%@ Page Title="Home Page" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="Default.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application._Default" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Welcome to X6 Experts</h2>
    <asp:Image ID="Image10" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="X6" />
    <asp:Image ID="Image11" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="X6" />
    <asp:Image ID="Image12" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="X6" />
    <h3>Latest Discussions</h3>
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="DiscussionID" DataSourceID="LatestDiscussionsSqlDataSource1">
        <ItemTemplate>
            <li><asp:HyperLink ID="TitleHyperLink" runat="server" NavigateUrl='<%# Eval("DiscussionID", "posts.aspx?id={0}") %>' Text='<%# Eval("Title") %>' />
                (<asp:Label ID="DateCreatedLabel" runat="server" Text='<%# Eval("DateCreated") %>' />)</li>
        </ItemTemplate>
        <EmptyDataTemplate>No discussions yet.</EmptyDataTemplate>
        <LayoutTemplate>
            <ul><li runat="server" id="itemPlaceholder" /></ul>
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="LatestDiscussionsSqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT TOP 5 DiscussionID, Title, DateCreated FROM Discussion ORDER BY DiscussionID DESC">
    </asp:SqlDataSource>
    <h3>Latest Image Uploaded</h3>
    <asp:Image ID="Image2" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="Gallery" />
    <asp:FormView ID="FormView1" runat="server" DataKeyNames="ImageID" DataSourceID="LatestImagesUploadedSqlDataSource1">
        <ItemTemplate>
            <asp:HyperLink ID="ImageHyperLink" runat="server" NavigateUrl='<%# Eval("ImageID", "imageComments.aspx?id={0}") %>'
                ImageUrl='<%# Eval("ImageLink") %>' Text='<%# Eval("ImageDescription") %>' />
            <br />
            <asp:Label ID="ImageDescriptionLabel" runat="server" Text='<%# Eval("ImageDescription") %>' />
        </ItemTemplate>
    </asp:FormView>
    <asp:SqlDataSource ID="LatestImagesUploadedSqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" OnSelecting="LatestImagesUploadedSqlDataSource1_Selecting"
        SelectCommand="SELECT TOP 1 ImageID, ImageLink, ImageDescription FROM Images ORDER BY ImageID DESC">
    </asp:SqlDataSource>
</asp:Content>
