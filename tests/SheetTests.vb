''' <summary>
''' Tests the copy and save buttons. Before each test, the constructor shows the form and clicks
''' genBtn to fill the sheet, and Dispose closes the form afterwards. Copy must put the sheet's
''' exact text on the clipboard. On a fresh form that has never generated a sheet, Copy must leave
''' the existing clipboard text alone. The dialogs are modal, so the save test answers them with a
''' Timer on the UI thread. Each tick types a temporary .rtf path into the file dialog's editable
''' combo box and accepts it. When a window with a No button appears, the tick notes whether the
''' file already exists, stops the timer and clicks No. The file must then hold the RichTextBox's
''' Rtf exactly, and the finally block deletes it.
''' </summary>
Public Class SheetTests
    Implements IDisposable

    Private ReadOnly form As New Global.AssassinTargetGen.AssassinTargetGen()
    Private ReadOnly sheet As RichTextBox = CType(form.Controls("contentBox"), RichTextBox)

    Public Sub New()
        form.Show()
        Click("genBtn")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Sub Click(ByVal name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CopyPutsTheSheetOnTheClipboard()
        Click("copyBtn")
        Assert.Equal(sheet.Text, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub CopyBeforeAnyGenerateKeepsTheClipboard()
        Clipboard.SetText("kept")
        Using blank As New Global.AssassinTargetGen.AssassinTargetGen()
            blank.Show()
            CType(blank.Controls("copyBtn"), Button).PerformClick()
        End Using
        Assert.Equal("kept", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub SaveWritesTheSheetAsRtfToTheChosenName()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() + ".rtf")
        Dim asked As Boolean = False
        ' The dialogs are modal, so a timer on this thread answers them as a person would.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        Dim no As Button = open.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "No")
                                        If no IsNot Nothing Then
                                            asked = IO.File.Exists(path)
                                            answer.Stop()
                                            no.PerformClick()
                                        ElseIf open IsNot form Then
                                            open.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                            open.AcceptButton.PerformClick()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        Try
            Click("SaveButton")

            Assert.True(asked)
            Assert.StartsWith("{\rtf", sheet.Rtf)
            Assert.Equal(sheet.Rtf, IO.File.ReadAllText(path))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub
End Class
