Imports SpiderPuller.Engine.Common
Imports SpiderPuller.Engine.Common.Utilities
Imports SpiderPuller.Engine.Search_Engines
Imports SpiderPuller.Engine.Tasks
Imports SpiderPuller.Engine.Data
Imports System.Windows.Forms.ColumnHeader
Imports Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
