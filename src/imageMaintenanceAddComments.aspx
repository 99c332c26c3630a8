<%@ Page Title="Maintenance Photo" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="imageMaintenanceAddComments.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.imageMaintenanceAddComments" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <asp:FormView ID="FormView1" runat="server" DataKeyNames="MaintenanceImageID" DataSourceID="SqlDataSource2">
        <ItemTemplate>
            <asp:Image ID="PictureImage" runat="server" ImageUrl='<%# Eval("ImageLink") %>' AlternateText='<%# Eval("ImageDescription") %>' /><br />
            <asp:Label ID="ImageDescriptionLabel" runat="server" Text='<%# Eval("ImageDescription") %>' /><br />
            Uploaded by <asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' />
            on <asp:Label ID="DateUploadedLabel" runat="server" Text='<%# Eval("DateUploaded") %>' />
        </ItemTemplate>
    </asp:FormView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Maintenance_Images.MaintenanceImageID, Maintenance_Images.ImageLink, Maintenance_Images.ImageDescription, Maintenance_Images.DateUploaded, Users.Username, ImageLikeMaintenance.CountOfID FROM (Maintenance_Images INNER JOIN Users ON Maintenance_Images.UserIDFK = Users.pId) INNER JOIN ImageLikeMaintenance ON Maintenance_Images.MaintenanceImageID = ImageLikeMaintenance.MaintenanceImageID WHERE Maintenance_Images.MaintenanceImageID = ?">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <p>
        Likes: <asp:Label ID="lblTotalCounts" runat="server" Text="0" />
        <asp:Button ID="btnLike" runat="server" Text="Like" />
        <asp:Image ID="imgLike" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="You like this" />
    </p>
    <h3>Add a comment</h3>
    <asp:TextBox ID="txtimagecomment" runat="server" TextMode="MultiLine" Rows="3" Columns="50" /><br />
    <asp:Button ID="btncomment" runat="server" Text="Comment" />
    <asp:Panel ID="Panel1" runat="server">
        <h3>Tag this image</h3>
        <asp:CheckBoxList ID="cbxtagsMaintenance" runat="server" DataSourceID="SqlDataSource4" DataTextField="TagName" DataValueField="TagID" RepeatDirection="Horizontal" />
        <asp:Button ID="btntagimage" runat="server" Text="Tag" /><br />
        New tag: <asp:TextBox ID="txtnewtag" runat="server" />
        <asp:Button ID="btnaddnewtag" runat="server" Text="Add Tag" />
    </asp:Panel>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT TagID, TagName FROM Tags ORDER BY TagName">
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource1" EmptyDataText="No comments yet.">
        <Columns>
            <asp:BoundField DataField="CommentBody" HeaderText="Comment" />
            <asp:HyperLinkField DataTextField="Username" DataNavigateUrlFields="Username" DataNavigateUrlFormatString="UserProfileView.aspx?Username={0}" HeaderText="By" />
            <asp:BoundField DataField="DateUploaded" HeaderText="Date" />
            <asp:BoundField DataField="TimeUploaded" HeaderText="Time" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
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
