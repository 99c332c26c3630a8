<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="rssDiscussion.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.rssDiscussion" ContentType="text/xml" %><?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
<channel>
<title>X6 Experts Discussions</title>
<link><%= Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl("~/discussionForum.aspx") %></link>
<description>The latest discussions on X6 Experts</description>
<asp:Repeater ID="Repeater1" runat="server" DataSourceID="SqlDataSource1">
<ItemTemplate>
<item>
<title><%# Server.HtmlEncode(Eval("Title")) %></title>
<link><%# Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl("~/posts.aspx?id=" & Eval("DiscussionID")) %></link>
</item>
</ItemTemplate>
</asp:Repeater>
</channel>
</rss>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
    ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
    SelectCommand="SELECT DiscussionID, Title, DateCreated FROM Discussion ORDER BY DiscussionID DESC">
</asp:SqlDataSource>
