<%@ Page Title="Images by Tag" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="ImagesByTags.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.ImagesByTags" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2><asp:Label ID="lblInfo" runat="server" /></h2>
    <asp:ListView ID="ListView1" runat="server" DataKeyNames="ImageID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <div class="picture">
                <asp:HyperLink ID="ImageHyperLink" runat="server" NavigateUrl='<%# Eval("ImageID", "imageComments.aspx?id={0}") %>' ImageUrl='<%# Eval("ImageLink") %>' Text='<%# Eval("ImageDescription") %>' /><br />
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
        SelectCommand="SELECT Images.ImageID, Images.ImageLink, Images.ImageDescription FROM (Images INNER JOIN Image_Tags ON Images.ImageID = Image_Tags.ImageIDFK) INNER JOIN Tags ON Image_Tags.TagIDFK = Tags.TagID WHERE Tags.TagName = ? ORDER BY Images.ImageID DESC">
        <SelectParameters>
            <asp:QueryStringParameter Name="TagName" QueryStringField="TagName" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
