<%@ Application Language="C#" Inherits="SendAsync.Global" %>
