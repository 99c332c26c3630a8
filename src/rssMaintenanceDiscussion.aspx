<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="rssMaintenanceDiscussion.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.rssMaintenanceDiscussion" ContentType="text/xml" %><?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
<channel>
<title>X6 Experts Maintenance Discussions</title>
<link><%= Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl("~/maintenanceDiscussion.aspx") %></link>
<description>The latest maintenance discussions on X6 Experts</description>
<asp:Repeater ID="Repeater1" runat="server" DataSourceID="SqlDataSource1">
<ItemTemplate>
<item>
<title><%# Server.HtmlEncode(Eval("Title")) %></title>
<link><%# Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl("~/maintenancePosts.aspx?id=" & Eval("MaintenanceDiscussionID")) %></link>
<description><%# Server.HtmlEncode(Eval("Website")) %></description>
</item>
</ItemTemplate>
</asp:Repeater>
</channel>
</rss>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
    ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
    SelectCommand="SELECT MaintenanceDiscussionID, Title, Website FROM Maintenance_Discussion ORDER BY MaintenanceDiscussionID DESC">
</asp:SqlDataSource>
