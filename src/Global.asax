<%@ Application Codebehind="Global.asax.vb" Inherits="Web_2._0_IXVIVAN___X6_Experts_Web_Application.Global_asax" Language="vb" %>
