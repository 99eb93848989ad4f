Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Web.Services.Protocols
Imports Microsoft.Web.Services3


Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

End Class
