<%@ Page Title="Videos" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="Videos.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.Videos" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Videos</h2>
    <p>Log in to add your own videos.</p>
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="VideoID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <tr>
                <td><asp:HyperLink ID="VideoTitleHyperLink" runat="server" NavigateUrl='<%# Eval("VideoID", "VideoPlay.aspx?id={0}") %>' Text='<%# Eval("VideoTitle") %>' /></td>
                <td><asp:Label ID="VideoDescriptionLabel" runat="server" Text='<%# Eval("VideoDescription") %>' /></td>
                <td><asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' /></td>
                <td><asp:Label ID="DateUploadedLabel" runat="server" Text='<%# Eval("DateUploaded") %>' /></td>
            </tr>
        </ItemTemplate>
        <EmptyDataTemplate>No videos have been added.</EmptyDataTemplate>
        <LayoutTemplate>
            <table>
                <tr><th>Video</th><th>Description</th><th>Added by</th><th>Date</th></tr>
                <tr runat="server" id="itemPlaceholder" />
            </table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Videos.VideoID, Videos.VideoTitle, Videos.VideoDescription, Videos.DateUploaded, Users.Username FROM Videos INNER JOIN Users ON Videos.UsernameID = Users.pId ORDER BY Videos.VideoID DESC">
    </asp:SqlDataSource>
</asp:Content>
