' Stand-in for the third-party Dotnetrix.Controls tab control (not served by any registry).
' Only the members that SpiderPuller's designers set: the tabs are drawn in TabColor, and the
' selected one in SelectedTabColor with SelectedTabFontStyle.
Namespace Dotnetrix.Controls

    Public Enum TabAppearanceEX
        TabItem = 0
        Buttons = 1
        FlatTab = 2
        Bevel = 3
    End Enum

    Public Class TabPageEX
        Inherits TabPage
    End Class

    Public Class TabControlEX
        Inherits TabControl

        Private m_Appearance As TabAppearanceEX = TabAppearanceEX.TabItem
        Private m_TabColor As Color = SystemColors.Control
        Private m_SelectedTabColor As Color = SystemColors.Window
        Private m_SelectedTabFontStyle As FontStyle = FontStyle.Regular

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Public Shadows Property Appearance() As TabAppearanceEX
            Get
                Return m_Appearance
            End Get
            Set(ByVal Value As TabAppearanceEX)
                m_Appearance = Value
                ' FlatTab and Bevel are stored but drawn as ordinary tabs in this stub, since only
                ' Buttons reaches the base TabControl; the Dotnetrix control gives each of these
                ' appearances its own look.
                If Value = TabAppearanceEX.Buttons Then MyBase.Appearance = TabAppearance.Buttons Else MyBase.Appearance = TabAppearance.Normal
            End Set
        End Property

        Public Property TabColor() As Color
            Get
                Return m_TabColor
            End Get
            Set(ByVal Value As Color)
                m_TabColor = Value
                Invalidate()
            End Set
        End Property

        Public Property SelectedTabColor() As Color
            Get
                Return m_SelectedTabColor
            End Get
            Set(ByVal Value As Color)
                m_SelectedTabColor = Value
                Invalidate()
            End Set
        End Property

        Public Property SelectedTabFontStyle() As FontStyle
            Get
                Return m_SelectedTabFontStyle
            End Get
            Set(ByVal Value As FontStyle)
                m_SelectedTabFontStyle = Value
                Invalidate()
            End Set
        End Property

        Public Property UseVisualStyles() As Boolean

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim Selected As Boolean = (e.Index = SelectedIndex)
            Dim TabFont As Font = Font
            If Selected Then TabFont = New Font(Font, m_SelectedTabFontStyle)
            Using Back As New SolidBrush(If(Selected, m_SelectedTabColor, m_TabColor))
                e.Graphics.FillRectangle(Back, e.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, TabFont, e.Bounds, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            If Selected Then TabFont.Dispose()
            MyBase.OnDrawItem(e)
        End Sub

    End Class

End Namespace
