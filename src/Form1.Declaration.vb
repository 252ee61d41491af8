Option Explicit On

Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Security.Permissions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
