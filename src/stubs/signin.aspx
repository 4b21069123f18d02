<%@ Page Inherits="stubs_signin" AutoEventWireup="false" %>
