''' <summary>
''' Turns a Windows Forms ToolTip into a balloon with a title and set colours, and opens files or
''' URLs with a Unix fallback. CustomBalloon finds the tip's native window and rewrites its style.
''' It then passes that window to the caption and colour helpers, which send tooltip messages
''' through the user32 declarations in Win32. Process.Start hands a name to the system shell and, on
''' Unix, retries through xdg-open.
''' </summary>
Public Class CustomTip
    Private Enum ToolTipStyle
        TTS_BALLOON = &H40
        WS_BORDER = &H800000
        TTS_NOPREFIX = &H2
        TTM_SETTITLE = &H420
        TTM_UPDATETIPTEXT = &H40C
        TTM_SETTIPBKCOLOR = &H413
        TTM_SETTIPTEXTCOLOR = &H414
    End Enum

    Private Enum ToolTipIcon
        TTI_INFO = 1
        TTI_WARNING = 2
        TTI_ERROR = 3
    End Enum

    Public Sub CustomBalloon(ByVal tip As ToolTip, Optional ByVal style As Integer = 0)
        ' ToolTip exposes no window handle, so it is read from the non-public "window" field.
        ' GetField returns Nothing when no such field exists (Mono's ToolTip), and the tip stays plain.
        Dim WindowField As System.Reflection.FieldInfo = GetType(ToolTip).GetField("window", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        If WindowField Is Nothing Then Exit Sub
        Dim _window As NativeWindow = CType(WindowField.GetValue(tip), NativeWindow)
        style = Win32.GetWindowLong(_window.Handle, Win32.GWL_STYLE)
        ' Xor clears WS_BORDER when the window has it and sets it when it lacks it; Or then adds
        ' the balloon and no-prefix bits.
        style = style Xor ToolTipStyle.WS_BORDER
        style = style Or ToolTipStyle.TTS_BALLOON Or ToolTipStyle.TTS_NOPREFIX
        Win32.SetWindowLong(_window.Handle, Win32.GWL_STYLE, style)
        SetToolTipCaption(_window, "SpiderPuller 1.00")
        SetToolTipBackColor(_window, Color.WhiteSmoke)
        SetToolTipForeColor(_window, Color.Black)
    End Sub


    Private Sub SetToolTipCaption(ByVal tip As NativeWindow, ByVal Caption As String)
        ' TTM_SETTITLE takes the icon in wParam, here the information icon, and the title string
        ' in lParam.
        Win32.SendMessage(tip.Handle, ToolTipStyle.TTM_SETTITLE, ToolTipIcon.TTI_INFO, Caption)
    End Sub


    Private Sub SetToolTipBackColor(ByVal tip As NativeWindow, ByVal c As Color)
        ' Rebuilding the colour from R, G and B drops its alpha. ToWin32 then packs it into the
        ' COLORREF form the tooltip colour messages take.
        Dim ColorWin32 As Integer = ColorTranslator.ToWin32(Color.FromArgb(c.R, c.G, c.B))
        Win32.SetToolColors(tip.Handle, ToolTipStyle.TTM_SETTIPBKCOLOR, ColorWin32, 0)
    End Sub

    Private Sub SetToolTipForeColor(ByVal tip As NativeWindow, ByVal c As Color)
        Dim ColorWin32 As Integer = ColorTranslator.ToWin32(Color.FromArgb(c.R, c.G, c.B))
        Win32.SetToolColors(tip.Handle, ToolTipStyle.TTM_SETTIPTEXTCOLOR, ColorWin32, 0)
    End Sub

End Class

Public Class Win32
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    ''' <summary>
    ''' SendMessageA is declared a second time with an Integer lParam. The colour helpers use it to
    ''' pass the colour in wParam and 0 in lParam.
    ''' </summary>
    Public Declare Function SetToolColors Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    ''' <summary>
    ''' GWL_STYLE is the GetWindowLong and SetWindowLong index for a window's style bits.
    ''' </summary>
    Public Const GWL_STYLE As Integer = (-16)
End Class

''' <summary>
''' Opens a URL or a document with the desktop's opener. Mono's shell execute on Unix runs no
''' opener for them, so there the name goes to xdg-open.
''' </summary>
Friend Class Process
    Public Shared Function Start(ByVal FileName As String) As System.Diagnostics.Process
        Try
            Return System.Diagnostics.Process.Start(FileName)
        Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' Only a Win32Exception on Unix reaches here; elsewhere it propagates. Names without
            ' "://" get their backslashes turned to slashes, so "docs\help.html" becomes
            ' "docs/help.html". The name is then quoted and xdg-open is started directly, without
            ' a shell.
            If FileName.IndexOf("://") < 0 Then FileName = FileName.Replace("\", "/")
            Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & FileName & """") With {.UseShellExecute = False})
        End Try
    End Function
End Class
