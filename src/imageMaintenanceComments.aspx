<%@ Page Title="Maintenance Photo" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="imageMaintenanceComments.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.imageMaintenanceComments" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <asp:FormView ID="FormView1" runat="server" DataKeyNames="MaintenanceImageID" DataSourceID="SqlDataSource4">
        <ItemTemplate>
            <asp:Image ID="PictureImage" runat="server" ImageUrl='<%# Eval("ImageLink") %>' AlternateText='<%# Eval("ImageDescription") %>' /><br />
            <asp:Label ID="ImageDescriptionLabel" runat="server" Text='<%# Eval("ImageDescription") %>' /><br />
            Uploaded by <asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' />
            on <asp:Label ID="DateUploadedLabel" runat="server" Text='<%# Eval("DateUploaded") %>' /><br />
            Likes: <asp:Label ID="LikesLabel" runat="server" Text='<%# Eval("CountOfID") %>' />
        </ItemTemplate>
    </asp:FormView>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Maintenance_Images.MaintenanceImageID, Maintenance_Images.ImageLink, Maintenance_Images.ImageDescription, Maintenance_Images.DateUploaded, Users.Username, ImageLikeMaintenance.CountOfID FROM (Maintenance_Images INNER JOIN Users ON Maintenance_Images.UserIDFK = Users.pId) INNER JOIN ImageLikeMaintenance ON Maintenance_Images.MaintenanceImageID = ImageLikeMaintenance.MaintenanceImageID WHERE Maintenance_Images.MaintenanceImageID = ?">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource2" EmptyDataText="No comments yet.">
        <Columns>
            <asp:BoundField DataField="CommentBody" HeaderText="Comment" />
            <asp:HyperLinkField DataTextField="Username" DataNavigateUrlFields="Username" DataNavigateUrlFormatString="UserProfileView.aspx?Username={0}" HeaderText="By" />
            <asp:BoundField DataField="DateUploaded" HeaderText="Date" />
            <asp:BoundField DataField="TimeUploaded" HeaderText="Time" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Maintenance_Image_Comments.CommentBody, Maintenance_Image_Comments.DateUploaded, Maintenance_Image_Comments.TimeUploaded, Users.Username FROM Maintenance_Image_Comments INNER JOIN Users ON Maintenance_Image_Comments.UserID = Users.pId WHERE Maintenance_Image_Comments.ImageID = ? ORDER BY Maintenance_Image_Comments.ID">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Tags</h3>
    <asp:ListBox ID="ListBox1" runat="server" DataSourceID="SqlDataSource5" DataTextField="TagName" DataValueField="TagID" Rows="5" />
    <asp:SqlDataSource ID="SqlDataSource5" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Tags.TagID, Tags.TagName FROM Tags INNER JOIN Maintenance_Image_Tags ON Tags.TagID = Maintenance_Image_Tags.TagIDFK WHERE Maintenance_Image_Tags.MaintenanceImageIDFK = ? ORDER BY Tags.TagName">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
