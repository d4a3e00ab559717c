Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Media
Imports System.Management
Imports WinForm
Imports Cartography.Vectorial
Imports astronomy
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports System.Security.Policy
Imports Newtonsoft.Json
Partial Friend Class frmMdi
    Inherits WinForm.FormPlus
End Class
