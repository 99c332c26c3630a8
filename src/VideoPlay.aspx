<%@ Page Title="Video" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="VideoPlay.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.VideoPlay" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <asp:FormView ID="FormView2" runat="server" DataKeyNames="VideoID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <h2><asp:Label ID="VideoTitleLabel" runat="server" Text='<%# Eval("VideoTitle") %>' /></h2>
        </ItemTemplate>
    </asp:FormView>
    <asp:FormView ID="FormView1" runat="server" DataKeyNames="VideoID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <iframe width="560" height="315" src='<%# Eval("VideoLink", "https://www.youtube.com/embed/{0}") %>' frameborder="0" allowfullscreen></iframe>
        </ItemTemplate>
    </asp:FormView>
    <asp:FormView ID="FormView3" runat="server" DataKeyNames="VideoID" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <p><asp:Label ID="VideoDescriptionLabel" runat="server" Text='<%# Eval("VideoDescription") %>' /></p>
        </ItemTemplate>
    </asp:FormView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT VideoID, VideoLink, VideoTitle, VideoDescription FROM Videos WHERE VideoID = ?">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <p>
        Views: <asp:Label ID="lblTotalViews" runat="server" Text="0" />
        Likes: <asp:Label ID="lblTotalCounts" runat="server" Text="0" />
    </p>
    <h3>Comments</h3>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <ItemTemplate>
            <div class="post">
                <p><asp:Label ID="CommentBodyLabel" runat="server" Text='<%# Eval("CommentBody") %>' /></p>
                By <asp:HyperLink ID="UsernameHyperLink" runat="server" NavigateUrl='<%# Eval("Username", "UserProfileView.aspx?Username={0}") %>' Text='<%# Eval("Username") %>' />
                on <asp:Label ID="DateUploadedLabel" runat="server" Text='<%# Eval("DateUploaded") %>' />
            </div>
        </ItemTemplate>
        <EmptyDataTemplate>No comments yet.</EmptyDataTemplate>
        <LayoutTemplate>
            <div runat="server" id="itemPlaceholder" />
        </LayoutTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Video_Comments.CommentBody, Video_Comments.DateUploaded, Users.Username FROM Video_Comments INNER JOIN Users ON Video_Comments.UserID = Users.pId WHERE Video_Comments.VideoID = ? ORDER BY Video_Comments.ID">
        <SelectParameters>
            <asp:QueryStringParameter Name="id" QueryStringField="id" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
