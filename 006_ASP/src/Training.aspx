<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="Training.aspx.vb" Inherits="training"
    EnableSessionState="True" %>
