' Stand-in for the third-party TreeListView control (not served by any registry): a small working
' replacement with only the members SpiderPuller calls. It shows its Columns as a header and each
' top-level Node with its child nodes below it, indented, and each child's Items in the columns
' after its text.
Imports System.Collections

Namespace TreeListView

    Public Enum SortType
        None
        AlphaNum
    End Enum

    Public Class Column
        Public Property Text() As String = ""
        Public Property Width() As Integer = 60
    End Class

    Public Class Item
        Private m_Owner As Control
        Private m_Text As String
        Friend Sub New(ByVal Text As String, ByVal Owner As Control)
            m_Text = Text
            m_Owner = Owner
        End Sub
        Public Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal Value As String)
                m_Text = Value
                If m_Owner IsNot Nothing Then m_Owner.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>A list of the control's columns, items or nodes; adding one redraws the control.</summary>
    Public MustInherit Class OwnedCollection(Of T)
        Inherits CollectionBase
        Protected m_Owner As Control
        Friend Sub New(ByVal Owner As Control)
            m_Owner = Owner
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Return DirectCast(List(Index), T)
            End Get
        End Property
        Protected Function AddNew(ByVal NewItem As T) As T
            List.Add(NewItem)
            m_Owner.Invalidate()
            Return NewItem
        End Function
    End Class

    Public Class ColumnCollection
        Inherits OwnedCollection(Of Column)
        Friend Sub New(ByVal Owner As Control)
            MyBase.New(Owner)
        End Sub
        Public Function Add(ByVal NewColumn As Column) As Column
            Return AddNew(NewColumn)
        End Function
        Public Function Add(ByVal Text As String, ByVal Width As Integer) As Column
            Return AddNew(New Column With {.Text = Text, .Width = Width})
        End Function
    End Class

    Public Class ItemCollection
        Inherits OwnedCollection(Of Item)
        Friend Sub New(ByVal Owner As Control)
            MyBase.New(Owner)
        End Sub
        Public Function Add(ByVal Text As String) As Item
            Return AddNew(New Item(Text, m_Owner))
        End Function
    End Class

    Public Class Node
        Private m_Owner As Control
        Private m_Text As String
        Friend m_ID As Integer
        Friend m_Expanded As Boolean
        Private m_Nodes As NodeCollection
        Private m_Items As ItemCollection

        Friend Sub New(ByVal Text As String, ByVal Owner As Control)
            m_Text = Text
            m_Owner = Owner
            m_Nodes = New NodeCollection(Owner)
            m_Items = New ItemCollection(Owner)
        End Sub
        Public Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal Value As String)
                m_Text = Value
                m_Owner.Invalidate()
            End Set
        End Property
        ''' <summary>The node's index among its siblings.</summary>
        Public ReadOnly Property ID() As Integer
            Get
                Return m_ID
            End Get
        End Property
        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return m_Nodes
            End Get
        End Property
        Public ReadOnly Property Items() As ItemCollection
            Get
                Return m_Items
            End Get
        End Property
        ''' <summary>
        ''' In this stub, Expand is the only way a node opens: the control handles no mouse input
        ''' and has no Collapse, whereas a tree list view lets the user open and close nodes by
        ''' clicking.
        ''' </summary>
        Public Sub Expand()
            m_Expanded = True
            m_Owner.Invalidate()
        End Sub
    End Class

    Public Class NodeCollection
        Inherits OwnedCollection(Of Node)
        Friend Sub New(ByVal Owner As Control)
            MyBase.New(Owner)
        End Sub
        Public Function Add(ByVal Text As String) As Node
            Dim NewNode As New Node(Text, m_Owner)
            NewNode.m_ID = List.Count
            Return AddNew(NewNode)
        End Function
        Protected Overrides Sub OnClearComplete()
            m_Owner.Invalidate()
        End Sub
    End Class

    Public Class TreeListView
        Inherits Control

        Private m_Columns As ColumnCollection
        Private m_Nodes As NodeCollection

        Public Sub New()
            m_Columns = New ColumnCollection(Me)
            m_Nodes = New NodeCollection(Me)
            BackColor = SystemColors.Window
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Columns() As ColumnCollection
            Get
                Return m_Columns
            End Get
        End Property
        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return m_Nodes
            End Get
        End Property
        Public Property Indent() As Integer = 19
        Public Property SelectedColor() As Color = Color.Transparent
        ''' <summary>
        ''' SortType and SelectedColor are stored but never read here, so nodes show in the order
        ''' they were added and no row is highlighted as selected.
        ''' </summary>
        Public Property SortType() As SortType = SortType.None

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim RowHeight As Integer = Font.Height + 4
            Dim X As Integer = 0
            Dim Y As Integer = RowHeight
            e.Graphics.Clear(BackColor)
            For Each Col As Column In m_Columns
                Dim Cell As New Rectangle(X, 0, Col.Width, RowHeight)
                e.Graphics.FillRectangle(SystemBrushes.Control, Cell)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, Cell)
                TextRenderer.DrawText(e.Graphics, Col.Text, Font, Cell, ForeColor, TextFormatFlags.VerticalCenter)
                X += Col.Width
            Next
            ' Only two levels are drawn: a top-level node shows none of its Items and a child's
            ' own Nodes never appear, while the full control draws items and nested levels for
            ' every node.
            For Each Parent As Node In m_Nodes
                TextRenderer.DrawText(e.Graphics, If(Parent.m_Expanded, "- ", "+ ") & Parent.Text, Font, New Point(2, Y + 2), ForeColor)
                Y += RowHeight
                If Parent.m_Expanded Then
                    For Each Child As Node In Parent.Nodes
                        DrawRow(e.Graphics, Child, Y, RowHeight)
                        Y += RowHeight
                    Next
                End If
            Next
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        End Sub

        Private Sub DrawRow(ByVal g As Graphics, ByVal Row As Node, ByVal Y As Integer, ByVal RowHeight As Integer)
            Dim X As Integer = 0
            For Col As Integer = 0 To m_Columns.Count - 1
                Dim Text As String = ""
                Dim Left As Integer = 0
                If Col = 0 Then
                    Text = Row.Text
                    Left = Indent
                ElseIf Col - 1 < Row.Items.Count Then
                    Text = Row.Items(Col - 1).Text
                End If
                TextRenderer.DrawText(g, Text, Font, New Rectangle(X + Left, Y, m_Columns(Col).Width - Left, RowHeight), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                X += m_Columns(Col).Width
            Next
        End Sub

    End Class

End Namespace
