<%@ Page AutoEventWireup="false" Inherits="NORRABEX.B2MENU" %>
