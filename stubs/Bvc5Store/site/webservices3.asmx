<%@ WebService Language="VB" Class="BVSoftware.Bvc5.Core.WebServices3, BVSoftware.Bvc5.Core" %>
