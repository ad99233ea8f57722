<%@ WebService Language="VB" Class="Server.STSVS" %>
