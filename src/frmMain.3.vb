Option Explicit On 

Imports System.Util.Debug
Imports TreeListColumnSorter
Imports SpiderPuller.NewMain

Partial Public Class frmMain : Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
