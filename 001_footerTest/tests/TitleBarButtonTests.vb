Imports System.Reflection

' Form1 as the program makes it, shown, with what reaches the default handler recorded.
Public Class ProbeForm
    Inherits Form1

    Public ReadOnly Passed As New List(Of Integer)

    Public Sub New()
        StartPosition = FormStartPosition.Manual
        Location = New Point(100, 100)
        Show()
        Application.DoEvents()
    End Sub

    Protected Overrides Sub DefWndProc(ByRef m As Message)
        ' Form1's constructor creates the handle before this class's fields are set.
        If Passed IsNot Nothing Then Passed.Add(m.Msg)
        MyBase.DefWndProc(m)
    End Sub

    ' Hands WndProc the non-client mouse message Windows would send for a screen point: x and y in
    ' the low and high 16 bits of 32, which a 64-bit lParam holds unsigned.
    Public Sub Send(msg As Integer, screenPoint As Point)
        Dim lParam = CLng((screenPoint.Y << 16) Or (screenPoint.X And &HFFFF)) And &HFFFFFFFFL
        Dim m = Message.Create(Handle, msg, IntPtr.Zero, New IntPtr(lParam))
        WndProc(m)
    End Sub

    Private Function Field(name As String) As Object
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me)
    End Function

    Public ReadOnly Property ButtonRectangle As Rectangle
        Get
            Return CType(Field("TitleBarButtonRectangle"), Rectangle)
        End Get
    End Property

    Public ReadOnly Property State As String
        Get
            Return Field("TitleBarButtonState").ToString()
        End Get
    End Property

    ' The screen points of the button's centre and of a caption point left of it.
    Public ReadOnly Property OnButton As Point
        Get
            Dim r = ButtonRectangle
            Return Location + New Size(r.X + r.Width \ 2, r.Y + r.Height \ 2)
        End Get
    End Property

    Public ReadOnly Property OffButton As Point
        Get
            Return Location + New Size(ButtonRectangle.X - 40, ButtonRectangle.Y + 5)
        End Get
    End Property
End Class

Public Class TitleBarButtonTests
    Const WM_NCMOUSEMOVE As Integer = &HA0
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const WM_NCLBUTTONUP As Integer = &HA2
    Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Const WM_NCMOUSELEAVE As Integer = &H2A2

    ' Sends a message and returns the text of every message box it opened (Mono's message box form
    ' keeps it in msgbox_text), each closed from a timer.
    Private Shared Function MessageBoxesOf(form As ProbeForm, msg As Integer, screenPoint As Point) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            form.Send(msg, screenPoint)
        End Using
        Return texts
    End Function

    <Fact>
    Public Sub PlacesTheButtonLeftOfTheCaptionButtonsAfterEveryResize()
        Using form As New ProbeForm()
            Dim before = form.ButtonRectangle
            Assert.Equal(New Size(22, 22), before.Size)
            ' Sizable frame 4 + close 36 + minimize and maximize 2 + 2 * 34, less the button's 22 and B_EDGE.
            Assert.Equal(form.Width - 130, before.X)
            Assert.Equal(6, before.Y)
            form.Width += 40
            Assert.Equal(before.X + 40, form.ButtonRectangle.X)
            ' A tool window counts its small close button only, which Mono leaves out of its hints: the
            ' frame 4 alone, less 22 and B_EDGE.
            form.FormBorderStyle = FormBorderStyle.SizableToolWindow
            form.Width -= 10
            Assert.Equal(form.Width - 24, form.ButtonRectangle.X)
        End Using
    End Sub

    <Fact>
    Public Sub HoverDrawsHotOnTheButtonAndNormalOffIt()
        Using form As New ProbeForm()
            form.Send(WM_NCMOUSEMOVE, form.OnButton)
            Assert.Equal("Hot", form.State)
            form.Send(WM_NCMOUSEMOVE, form.OffButton)
            Assert.Equal("Normal", form.State)
            ' During a press: Pressed on the button, Hot off it.
            form.Send(WM_NCLBUTTONDOWN, form.OnButton)
            form.Send(WM_NCMOUSEMOVE, form.OffButton)
            Assert.Equal("Hot", form.State)
            form.Send(WM_NCMOUSEMOVE, form.OnButton)
            Assert.Equal("Pressed", form.State)
            form.Send(WM_NCMOUSELEAVE, form.OnButton)
            Assert.Equal("Normal", form.State)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnTheButtonShowsTheMessage()
        Using form As New ProbeForm()
            form.Send(WM_NCLBUTTONDOWN, form.OnButton)
            Assert.Equal("Pressed", form.State)
            Assert.DoesNotContain(WM_NCLBUTTONDOWN, form.Passed)
            Assert.Equal({"You clicked the button on the title bar."}, MessageBoxesOf(form, WM_NCLBUTTONUP, form.OnButton))
            Assert.Equal("Hot", form.State)
            Assert.DoesNotContain(WM_NCLBUTTONUP, form.Passed)
        End Using
    End Sub

    <Fact>
    Public Sub PressOnTheButtonOfAWindowLeftOfAndAboveThePrimaryScreen()
        Using form As New ProbeForm()
            form.Location = New Point(-400, -300)
            form.Send(WM_NCLBUTTONDOWN, form.OnButton)
            Assert.Equal("Pressed", form.State)
            Assert.DoesNotContain(WM_NCLBUTTONDOWN, form.Passed)
        End Using
    End Sub

    <Fact>
    Public Sub ReleaseOnTheButtonAfterAPressElsewhereGoesToTheDefaultHandler()
        Using form As New ProbeForm()
            form.Send(WM_NCLBUTTONDOWN, form.OffButton)
            Assert.Contains(WM_NCLBUTTONDOWN, form.Passed)
            Assert.Empty(MessageBoxesOf(form, WM_NCLBUTTONUP, form.OnButton))
            Assert.Contains(WM_NCLBUTTONUP, form.Passed)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheButtonIsDropped()
        Using form As New ProbeForm()
            form.Send(WM_NCLBUTTONDBLCLK, form.OnButton)
            Assert.DoesNotContain(WM_NCLBUTTONDBLCLK, form.Passed)
            form.Send(WM_NCLBUTTONDBLCLK, form.OffButton)
            Assert.Contains(WM_NCLBUTTONDBLCLK, form.Passed)
        End Using
    End Sub
End Class
