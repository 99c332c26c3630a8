<%@ Page Title="Maintenance Images by Tag" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="maintenanceImagesByTags.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.MaintenanceImagesByTags" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2><asp:Label ID="lblInfo" runat="server" /></h2>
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
        SelectCommand="SELECT Maintenance_Images.MaintenanceImageID, Maintenance_Images.ImageLink, Maintenance_Images.ImageDescription FROM (Maintenance_Images INNER JOIN Maintenance_Image_Tags ON Maintenance_Images.MaintenanceImageID = Maintenance_Image_Tags.MaintenanceImageIDFK) INNER JOIN Tags ON Maintenance_Image_Tags.TagIDFK = Tags.TagID WHERE Tags.TagName = ? ORDER BY Maintenance_Images.MaintenanceImageID DESC">
        <SelectParameters>
            <asp:QueryStringParameter Name="TagName" QueryStringField="TagName" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
