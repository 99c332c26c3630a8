<%@ Page Title="Contact Us" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false"
    CodeBehind="ContactUs.aspx.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.ContactUs" %>

<asp:Content ID="HeaderContent" runat="server" ContentPlaceHolderID="HeadContent">
</asp:Content>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="MainContent">
    <h2>Contact Us</h2>
    <asp:Image ID="Image1" runat="server" ImageUrl="~/Images/placeholder.png" AlternateText="Contact us" />
    <p>
        <asp:Label ID="Label1" runat="server" Text="Your email address:" AssociatedControlID="txtemail" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtemail" ErrorMessage="Please enter your email address" ForeColor="Red" /><br />
        <asp:TextBox ID="txtemail" runat="server" Width="300px" />
    </p>
    <p>
        <asp:Label ID="Label2" runat="server" Text="Your enquiry:" AssociatedControlID="txtenquiry" />
        <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="txtenquiry" ErrorMessage="Please enter your enquiry" ForeColor="Red" /><br />
        <asp:TextBox ID="txtenquiry" runat="server" TextMode="MultiLine" Rows="6" Columns="50" />
    </p>
    <asp:Button ID="btnClearForm" runat="server" Text="Clear" CausesValidation="False" />
    <asp:Button ID="btnsubmitEnquiry" runat="server" Text="Send Enquiry" /><br />
    <asp:Label ID="lblsuccesserror" runat="server" />
</asp:Content>
