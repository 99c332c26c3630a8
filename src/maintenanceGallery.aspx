<%@ Page Title="Maintenance Gallery" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="maintenanceGallery.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.maintenanceGallery" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Maintenance Gallery</h2>
    <p>Log in to upload your own maintenance photos.</p>
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="MaintenanceImageID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <div class="picture">
                <asp:HyperLink ID="ImageHyperLink" runat="server" NavigateUrl='<%# Eval("MaintenanceImageID", "imageMaintenanceComments.aspx?id={0}") %>' ImageUrl='<%# Eval("ImageLink") %>' Text='<%# Eval("ImageDescription") %>' /><br />
                <asp:Label ID="ImageDescriptionLabel" runat="server" Text='<%# Eval("ImageDescription") %>' />
            </div>
        </ItemTemplate>
        <EmptyDataTemplate>No images have been uploaded.</EmptyDataTemplate>
        <LayoutTemplate>
            <div runat="server" id="itemPlaceholder" />
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT MaintenanceImageID, ImageLink, ImageDescription FROM Maintenance_Images ORDER BY MaintenanceImageID DESC">
    </asp:SqlDataSource>
</asp:Content>
