''' <summary>
''' Creates a Form1 and checks that exactly eight buttons on its one ToolStrip have images.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub LoadsTheEightToolStripImages()
        Using form As New Form1()
            ' Single fails the test unless the form holds exactly one ToolStrip.
            Dim buttons = form.Controls.OfType(Of ToolStrip)().Single().Items.OfType(Of ToolStripButton)()
            Assert.Equal(8, buttons.Count(Function(b) b.Image IsNot Nothing))
        End Using
    End Sub
End Class
