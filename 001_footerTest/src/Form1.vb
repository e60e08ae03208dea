Imports System.Windows.Forms.VisualStyles
Imports System.Runtime.InteropServices
Public Class Form1
    ''' <summary>
    ''' This enum hides System.Windows.Forms.ButtonState inside the class, so the framework enum
    ''' must be written out in full, as in DrawButton.
    ''' </summary>
    Private Enum ButtonState As Byte
        Normal
        Hot
        Pressed
    End Enum

    ' Message constants
    Const WM_NCPAINT As Integer = &H85
    Const WM_NCMOUSEMOVE As Integer = &HA0
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const WM_NCLBUTTONUP As Integer = &HA2
    Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Const WM_NCACTIVATE As Integer = &H86
    Const WM_NCMOUSELEAVE As Integer = &H2A2
    Const GWL_STYLE As Integer = -16
    Const GWL_EXSTYLE As Integer = -20
    Const WS_THICKFRAME As Long = &H40000
    Const SM_CXFIXEDFRAME As Integer = 7
    Const SM_CXSIZE As Integer = 30
    Const SM_CXSIZEFRAME As Integer = 32
    Const SM_CXSMSIZE As Integer = 52
    Const SM_CYFIXEDFRAME As Integer = 8
    Const SM_CYSIZE As Integer = 31
    Const SM_CYSIZEFRAME As Integer = 33
    Const SM_CYSMSIZE As Integer = 53
    Const WS_EX_CONTEXTHELP As Long = &H400
    Const WS_EX_TOOLWINDOW As Long = &H80
    Const WS_MAXIMIZEBOX As Long = &H10000
    Const WS_MINIMIZEBOX As Long = &H20000
    Const WS_SYSMENU As Long = &H80000
    Const B_EDGE As Integer = 2


    ' Declare a Rectangle structure to hold the shape and location
    ' of the title bar button.
    Dim TitleBarButtonRectangle As Rectangle
    ' Declare a variable to hold the state of the button - enabled
    ' disabled, has the mouse hovered over the button.
    Dim TitleBarButtonState As ButtonState
    ' Declare a variable to indicate if the mouse is held down on the 
    ' title bar button.
    Dim TitleBarMouseIsDown As Boolean

    <DllImport("user32.dll", EntryPoint:="GetWindowDC")> _
    Public Shared Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="ReleaseDC")> _
    Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function


    <DllImport("user32.dll", EntryPoint:="GetWindowLong")> _
    Private Shared Function GetWindowLongPtr32(ByVal hWnd As IntPtr, ByVal nIndex As Integer) _
        As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="GetWindowLongPtr")> _
    Private Shared Function GetWindowLongPtr64(ByVal hWnd As IntPtr, ByVal nIndex As Integer) _
        As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="GetSystemMetrics", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function GetSystemMetrics(ByVal smIndex As Integer) As Integer
    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            ' Since the currently selected title bar theme does not reset
            ' the state of the custom-drawn control when the theme setting
            ' is changed, ensure that the control is reset to its original
            ' untouched state.
            Case WM_NCPAINT, WM_NCACTIVATE, WM_NCMOUSELEAVE
                ' The default handler runs first so it can paint the frame. The button is drawn
                ' afterwards, on top; drawing it before would let the frame painting cover it.
                MyBase.WndProc(m)
                TitleBarButtonState = ButtonState.Normal
                TitleBarMouseIsDown = False
                DrawButton(TitleBarButtonState)
                ' If the mouse pointer is within the boundaries of the
                ' custom title bar button, change the button state.
            Case WM_NCMOUSEMOVE
                If TitleBarButtonRectangle.Contains(GetNonClientPoint(m.LParam)) Then
                    If TitleBarMouseIsDown Then
                        If (TitleBarButtonState <> ButtonState.Pressed) Then
                            TitleBarButtonState = ButtonState.Pressed
                            ' If the mouse has not clicked the button yet, draw 
                            ' the button in the appropriate hot tracking state.
                            DrawButton(TitleBarButtonState)
                        End If
                    Else
                        If TitleBarButtonState <> ButtonState.Hot Then
                            TitleBarButtonState = ButtonState.Hot
                            DrawButton(TitleBarButtonState)
                        End If
                    End If
                Else
                    ' After a press is dragged off the button it shows Hot. The flag stays set, so
                    ' moving back onto the button shows Pressed again.
                    If TitleBarMouseIsDown Then
                        If TitleBarButtonState <> ButtonState.Hot Then
                            ' If the mouse has clicked the button and then moved
                            ' the pointer away, redraw the button in the mouse-over 
                            ' (hot) state.
                            TitleBarButtonState = ButtonState.Hot
                            DrawButton(TitleBarButtonState)
                        End If
                    ElseIf TitleBarButtonState <> ButtonState.Normal Then
                        TitleBarButtonState = ButtonState.Normal
                        DrawButton(TitleBarButtonState)
                    End If
                End If
                MyBase.WndProc(m)
                ' Change the state to "pressed" if the user presses the
                ' mouse on the custom title bar button.
            Case WM_NCLBUTTONDOWN
                ' A press on the button is kept from the default handler, so it starts no caption
                ' drag or other title-bar action.
                If TitleBarButtonRectangle.Contains(GetNonClientPoint(m.LParam)) Then
                    TitleBarButtonState = ButtonState.Pressed
                    DrawButton(TitleBarButtonState)
                    ' This flag outlives the press. WM_NCMOUSEMOVE reads it to choose between
                    ' Pressed and Hot, and WM_NCLBUTTONUP clears it.
                    TitleBarMouseIsDown = True
                Else
                    MyBase.WndProc(m)
                End If
                ' If the user releases the mouse over the custom title
                ' bar button, this event is fired.
            Case WM_NCLBUTTONUP
                ' A click counts only when both the press and the release happen on the button. A
                ' release there after a press elsewhere goes to the default handler.
                If TitleBarMouseIsDown AndAlso TitleBarButtonRectangle.Contains(GetNonClientPoint(m.LParam)) Then
                    TitleBarButtonState = ButtonState.Hot
                    DrawButton(TitleBarButtonState)
                    ' Horrible hack to get the hot-tracking UI to work properly 
                    ' after the pop-up dialog box has been displayed.
                    ' NOTE: A problem has come to light - If the user double clicks
                    ' the button, the dialog is displayed, the user clicks OK,
                    ' the UI does not get updated properly
                    MsgBox("You clicked the button on the title bar.")
                Else
                    MyBase.WndProc(m)
                    If TitleBarButtonState <> ButtonState.Normal Then
                        TitleBarButtonState = ButtonState.Normal
                        DrawButton(TitleBarButtonState)
                    End If
                End If
                ' The flag is cleared on every release, inside or outside the button.
                TitleBarMouseIsDown = False
                ' Disable mouse double-click events on the custom title 
                ' bar button. Mouse-down and up-events are received instead.
            Case WM_NCLBUTTONDBLCLK
                ' A double-click on the button is dropped so the caption's default double-click
                ' action does not fire. Double-clicks elsewhere pass through.
                If Not TitleBarButtonRectangle.Contains(GetNonClientPoint(m.LParam)) Then
                    MyBase.WndProc(m)
                End If
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    ''' <summary>
    ''' Turns the screen position packed in a non-client mouse message into a point relative to the
    ''' window's top-left corner. The low 16 bits hold x and the next 16 bits hold y, each signed, as
    ''' a screen left of or above the primary one has negative coordinates. For example,
    ''' lParam &amp;H0078012C is (300, 120), and with Location (200, 100) the result is (100, 20).
    ''' </summary>
    Private Function GetNonClientPoint(ByVal lParam As IntPtr) As Drawing.Point
        Dim p As New Drawing.Point(CInt((lParam.ToInt64() << 48) >> 48), CInt((lParam.ToInt64() << 32) >> 48))
        Return (p - CType(Me.Location, Drawing.Size))
    End Function

    Private Sub DrawButton(ByVal state As ButtonState)
        ' GetWindowDC covers the whole window, title bar included. That is why
        ' TitleBarButtonRectangle is measured from the window corner and not the client area.
        Dim hdc As IntPtr = GetWindowDC(Me.Handle)
        Dim dc As Drawing.Graphics = Graphics.FromHdc(hdc)
        ' Center the string you are drawing on the custom title bar
        ' button. The example only uses the "?" character.
        Dim stringStyle As Drawing.StringFormat = New StringFormat()
        stringStyle.LineAlignment = StringAlignment.Center
        stringStyle.Alignment = StringAlignment.Center
        stringStyle.FormatFlags = StringFormatFlags.NoWrap
        stringStyle.Trimming = StringTrimming.EllipsisCharacter
        ' Draw the help button normally if the visual styles are 
        ' disabled for the application.
        Select Case state
            Case ButtonState.Normal
                If VisualStyleRenderer.IsSupported Then
                    Dim theme As New VisualStyleRenderer(VisualStyleElement.Window.HelpButton.Normal)
                    theme.DrawBackground(dc, TitleBarButtonRectangle)
                Else
                    ControlPaint.DrawButton(dc, TitleBarButtonRectangle, System.Windows.Forms.ButtonState.Normal)
                End If
                ' If the mouse pointer hovers near the button,
                ' draw the button with the mouse over state.
            Case ButtonState.Hot
                If VisualStyleRenderer.IsSupported Then
                    Dim theme As New VisualStyleRenderer(VisualStyleElement.Window.HelpButton.Hot)
                    theme.DrawBackground(dc, TitleBarButtonRectangle)
                Else
                    ' Without visual styles there is no separate hover look, so Hot draws the same
                    ' as Normal.
                    ControlPaint.DrawButton(dc, TitleBarButtonRectangle, System.Windows.Forms.ButtonState.Normal)
                End If
                ' Draw the button with the mouse-pressed state.
            Case ButtonState.Pressed
                If VisualStyleRenderer.IsSupported Then
                    Dim theme As New VisualStyleRenderer(VisualStyleElement.Window.HelpButton.Pressed)
                    theme.DrawBackground(dc, TitleBarButtonRectangle)
                Else
                    ControlPaint.DrawButton(dc, TitleBarButtonRectangle, System.Windows.Forms.ButtonState.Pushed)
                End If
        End Select
        dc.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' The themed help button brings its own glyph. The "?" is drawn only on the plain
        ' ControlPaint button.
        If Not VisualStyleRenderer.IsSupported Then
            dc.DrawString("?", Me.Font, Brushes.White, TitleBarButtonRectangle, stringStyle)
        End If
        ' Dispose of the string format and the Graphics, and release the device context, which
        ' disposing the Graphics does not do
        dc.Dispose()
        ReleaseDC(Me.Handle, hdc)
        stringStyle.Dispose()
    End Sub

    ''' <summary>
    ''' The X position is counted from the right edge of the window, past the standard caption
    ''' buttons and the frame.
    ''' </summary>
    Private Sub SizeButton()
        TitleBarButtonRectangle.Width = GetSystemMetrics(SM_CXSMSIZE)
        TitleBarButtonRectangle.X = Me.Width - GetRightEdgeOffset(Me.Handle) - _
        TitleBarButtonRectangle.Width + B_EDGE
        If Me.WindowState = FormWindowState.Normal Then
            TitleBarButtonRectangle.Y = CalcTopEdge(Me.Handle) + B_EDGE
            TitleBarButtonRectangle.Height = GetSystemMetrics(SM_CYSMSIZE)
        Else
            TitleBarButtonRectangle.Y = CalcTopEdge(Me.Handle) + B_EDGE
            TitleBarButtonRectangle.Height = GetSystemMetrics(SM_CYSMSIZE)
        End If
    End Sub

    ''' <summary>
    ''' The X position depends on Me.Width, so it has to be worked out again after every resize.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        SizeButton()
    End Sub


    ''' <summary>
    ''' Windows with a sizable frame use the sizing-frame thickness. All others use the fixed-frame
    ''' thickness.
    ''' </summary>
    Private Shared Function CalcTopEdge(ByVal hWnd As IntPtr) As Integer
        Dim lStyle As Long = CLng(GetWindowLongPtr(hWnd, GWL_STYLE))

        If ((lStyle And WS_THICKFRAME) <> 0) Then
            Return (GetSystemMetrics(SM_CYSIZEFRAME))
        Else
            Return (GetSystemMetrics(SM_CYFIXEDFRAME))
        End If
    End Function

    Private Shared Function CalcRightEdge(ByVal hWnd As IntPtr) As Integer
        Dim lStyle As Long = CLng(GetWindowLongPtr(hWnd, GWL_STYLE))

        If ((lStyle And WS_THICKFRAME) <> 0) Then
            Return (GetSystemMetrics(SM_CXSIZEFRAME))
        Else
            Return (GetSystemMetrics(SM_CXFIXEDFRAME))
        End If
    End Function

    ''' <summary>
    ''' Adds up the width of the caption buttons and the frame to the right of the custom button.
    ''' For example, if SM_CXSIZE is 36, cxSize is 34. The system menu adds 36, minimize and
    ''' maximize add 2 + 68 = 70, and the frame width is added last.
    ''' </summary>
    Private Shared Function GetRightEdgeOffset(ByVal hwnd As IntPtr) As Integer
        Dim nOffset As Integer
        Dim lStyle As Long
        Dim lExStyle As Long
        Dim fTool As Boolean
        Dim cButton As Integer
        Dim cxSize As Integer

        lStyle = CLng(GetWindowLongPtr(hwnd, GWL_STYLE))
        lExStyle = CLng(GetWindowLongPtr(hwnd, GWL_EXSTYLE))

        nOffset = 0
        fTool = CBool(lExStyle And WS_EX_TOOLWINDOW)
        If fTool Then
            cxSize = GetSystemMetrics(SM_CXSMSIZE) - B_EDGE
            If ((lStyle And WS_SYSMENU) <> 0) Then
                nOffset = nOffset + cxSize + B_EDGE
            End If

            Return (nOffset + CalcRightEdge(hwnd))
        Else

            cxSize = GetSystemMetrics(SM_CXSIZE) - B_EDGE
            If ((lStyle And WS_SYSMENU) <> 0) Then
                nOffset = nOffset + cxSize + B_EDGE
            End If

            ' Both minimize and maximize are counted as soon as either style bit is set. A
            ' help-only caption counts one button.
            If ((lStyle And (WS_MINIMIZEBOX Or WS_MAXIMIZEBOX)) <> 0) Then
                cButton = 2
                nOffset = nOffset + B_EDGE + (cxSize * cButton)
            ElseIf ((lExStyle And WS_EX_CONTEXTHELP) <> 0) Then
                cButton = 1
                nOffset = nOffset + B_EDGE + (cxSize * cButton)
            End If

            Return (nOffset + CalcRightEdge(hwnd))
        End If
    End Function

    Public Shared Function GetWindowLongPtr(ByVal hWnd As IntPtr, ByVal nIndex As Int32) As IntPtr

        ' An 8-byte IntPtr means a 64-bit process. Only 64-bit user32 exports GetWindowLongPtr, so
        ' 32-bit processes call GetWindowLong.
        If (IntPtr.Size = 8) Then
            Return (GetWindowLongPtr64(hWnd, nIndex))
        Else
            Return (GetWindowLongPtr32(hWnd, nIndex))
        End If

    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
