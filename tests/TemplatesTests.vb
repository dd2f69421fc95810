''' <summary>
''' Saves, reloads, deletes and selects message templates through the dialog that the SMS window's
''' second button opens. TemplateFileName points at a fresh temporary file, so the second opening
''' sees only what the first one saved. Selecting a template copies its text into the SMS window's
''' message box.
''' </summary>
Public Class TemplatesTests
    <Fact>
    Public Sub TemplatesAreKeptInTheirFileAndSelectFillsTheMessage()
        ' GetTempFileName creates an empty file, so the test starts with no templates.
        TemplateFileName = IO.Path.GetTempFileName()
        SmsWindow(
            Sub(main)
                Modal(Of OLTSSMSTemplates)(AddressOf main.Command2.PerformClick,
                    Sub(t)
                        t.Text2.Text = "Greeting"
                        ' A title with no text is refused with the "Insufficient Data" warning.
                        Assert.Equal("Insufficient Data", Warning(AddressOf t.Command3.PerformClick))
                        t.Text1.Text = "Hello there"
                        t.Command3.PerformClick()
                        t.Text2.Text = "Farewell"
                        t.Text1.Text = "Goodbye"
                        t.Command3.PerformClick()
                    End Sub)
                Modal(Of OLTSSMSTemplates)(AddressOf main.Command2.PerformClick,
                    Sub(t)
                        ' Reopening reads the templates back from the file, in the order they were
                        ' saved.
                        Assert.Equal({"Greeting", "Farewell"}, t.List1.Items.Cast(Of String))
                        Assert.Equal("No Template Selected", Warning(AddressOf t.Command4.PerformClick))
                        t.List1.SelectedIndex = 0
                        ' Command4 deletes the selected template.
                        t.Command4.PerformClick()
                        Assert.Equal({"Farewell"}, t.List1.Items.Cast(Of String))
                        ' After the delete nothing is selected, so Command1 warns again.
                        Assert.Equal("No Template Selected", Warning(AddressOf t.Command1.PerformClick))
                        t.List1.SelectedIndex = 0
                        t.Command1.PerformClick()
                    End Sub)
                ' Command1 copied the selected template's text, Goodbye, into the SMS window's
                ' Text1.
                Assert.Equal("Goodbye", main.Text1.Text)
            End Sub)
        IO.File.Delete(TemplateFileName)
    End Sub
End Class
