<%@ Page Title="Search" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="Search.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.Search" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Search</h2>
    <h3>Search images by tag</h3>
    <asp:DropDownList ID="ddlSearch1" runat="server">
        <asp:ListItem Value="ImagesByTags.aspx?TagName=">Images</asp:ListItem>
        <asp:ListItem Value="maintenanceImagesByTags.aspx?TagName=">Maintenance images</asp:ListItem>
    </asp:DropDownList>
    <asp:TextBox ID="txtTagNameQuery" runat="server" />
    <asp:Button ID="btnSearch1" runat="server" Text="Search" /><br />
    Or pick a tag:
    <asp:DropDownList ID="ddlSearch2" runat="server">
        <asp:ListItem Value="ImagesByTags.aspx?TagName=">Images</asp:ListItem>
        <asp:ListItem Value="maintenanceImagesByTags.aspx?TagName=">Maintenance images</asp:ListItem>
    </asp:DropDownList>
    <asp:DropDownList ID="ddlTags" runat="server" DataSourceID="SqlDataSource1" DataTextField="TagName" DataValueField="TagName" />
    <asp:Button ID="btnSearch2" runat="server" Text="Search" />
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT DISTINCT TagName FROM Tags ORDER BY TagName">
    </asp:SqlDataSource>
    <h3>Find petrol prices near you</h3>
    Postcode: <asp:TextBox ID="txtPostCode" runat="server" />
    <asp:Button ID="btnFindPostcode" runat="server" Text="Find" />
    <h3>Statistics</h3>
    <h4>Discussions added per member</h4>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <ItemTemplate>
            <tr><td><%# Eval("Name") %></td><td><%# Eval("Total") %></td></tr>
        </ItemTemplate>
        <LayoutTemplate>
            <table><tr runat="server" id="itemPlaceholder" /></table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:Chart ID="Chart1" runat="server" DataSourceID="SqlDataSource2" />
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT UserName AS Name, CountOfDiscussionID AS Total FROM DiscussionAddedCount ORDER BY CountOfDiscussionID DESC">
    </asp:SqlDataSource>
    <h4>Posts added per member</h4>
    <asp:ListView ID="ListView2" runat="server" DataSourceID="SqlDataSource3">
        <ItemTemplate>
            <tr><td><%# Eval("Name") %></td><td><%# Eval("Total") %></td></tr>
        </ItemTemplate>
        <LayoutTemplate>
            <table><tr runat="server" id="itemPlaceholder" /></table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:Chart ID="Chart2" runat="server" DataSourceID="SqlDataSource3" />
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT UserName AS Name, CountOfPostID AS Total FROM PostsQueryCount ORDER BY CountOfPostID DESC">
    </asp:SqlDataSource>
    <h4>Views per video</h4>
    <asp:ListView ID="ListView3" runat="server" DataSourceID="SqlDataSource5">
        <ItemTemplate>
            <tr><td><%# Eval("Name") %></td><td><%# Eval("Total") %></td></tr>
        </ItemTemplate>
        <LayoutTemplate>
            <table><tr runat="server" id="itemPlaceholder" /></table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:Chart ID="Chart3" runat="server" DataSourceID="SqlDataSource5" />
    <asp:SqlDataSource ID="SqlDataSource5" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Videos.VideoTitle AS Name, VideoView.CountOfID AS Total FROM Videos INNER JOIN VideoView ON Videos.VideoID = VideoView.VideoID ORDER BY VideoView.CountOfID DESC">
    </asp:SqlDataSource>
    <h4>Likes per image</h4>
    <asp:ListView ID="ListView4" runat="server" DataSourceID="SqlDataSource6">
        <ItemTemplate>
            <tr><td><%# Eval("Name") %></td><td><%# Eval("Total") %></td></tr>
        </ItemTemplate>
        <LayoutTemplate>
            <table><tr runat="server" id="itemPlaceholder" /></table>
        </LayoutTemplate>
    </asp:ListView>
    <asp:Chart ID="Chart4" runat="server" DataSourceID="SqlDataSource6" />
    <asp:SqlDataSource ID="SqlDataSource6" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
        ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT Images.ImageDescription AS Name, Image_Likes_Query.CountOfID AS Total FROM Images INNER JOIN Image_Likes_Query ON Images.ImageID = Image_Likes_Query.ImageID ORDER BY Image_Likes_Query.CountOfID DESC">
    </asp:SqlDataSource>
</asp:Content>
