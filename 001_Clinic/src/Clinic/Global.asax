<%@ Application Codebehind="Global.asax.cs" Inherits="Clinic.MvcApplication" Language="C#" %>
