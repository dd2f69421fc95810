' A dialog for keeping named message templates in the per-user template file. TNL holds the label
' lines, TNA the matching texts, and TNCnt how many entries are in use. List box rows sit at the
' same indices as the arrays. Every add or delete writes the arrays to disk and then reloads them,
' so the arrays and the list are rebuilt from the file each time.
Imports System.IO

Partial Friend Class OLTSSMSTemplates
    Inherits System.Windows.Forms.Form
    Dim TNA() As String
    Dim TNL() As String
    Dim TNCnt As Short = 0
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        If List1.SelectedIndex = -1 Then
            MsgBox("There is no template selected...", MsgBoxStyle.Exclamation, "No Template Selected")
            List1.Focus()
            Exit Sub
        End If
        ' LoadTemplates added the list rows in array order, so the selected index picks the
        ' matching text, which is then copied into the main window's Text1.
        OLMainMdl.myFrmRef.Text1.Text = TNA(List1.SelectedIndex)
        Me.Close()

    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If (Text1.Text = "") Or (Text2.Text = "") Then
            MsgBox("You must supply the template text and a template name...", MsgBoxStyle.Exclamation, "Insufficient Data")
            Text1.Focus()
            Exit Sub
        End If

        TNCnt = TNCnt + 1
        ' ReDim to upper bound TNCnt keeps one spare slot beyond the last used entry, which is at
        ' TNCnt - 1.
        ReDim Preserve TNA(TNCnt)
        ReDim Preserve TNL(TNCnt)

        ' Line breaks become spaces because the file stores each text on the single line that
        ' follows its label.
        TNA(TNCnt - 1) = Replace(Text1.Text, vbCr & vbLf, " ")
        TNL(TNCnt - 1) = "%LABEL%" & Text2.Text

        SaveTemplates()
        LoadTemplates()

        Text1.Text = ""
        Text2.Text = ""
        List1.Focus()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        If List1.SelectedIndex = -1 Then
            MsgBox("There is no template selected...", MsgBoxStyle.Exclamation, "No Template Selected")
            List1.Focus()
            Exit Sub
        End If

        ' Deletion only marks the entry; SaveTemplates skips marked entries, and the reload then
        ' compacts the arrays and the list.
        TNA(List1.SelectedIndex) = "**DELETED**"

        SaveTemplates()
        LoadTemplates()

        List1.Focus()
    End Sub

    Private Sub TSSMSTemplates_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadTemplates()
    End Sub

    Public Sub LoadTemplates()
        Dim Line As String
        Dim reader As StreamReader

        TNCnt = 0

        ReDim TNA(TNCnt)
        ReDim TNL(TNCnt)

        List1.Items.Clear()

        Try
            If File.Exists(TemplateFileName) Then
                reader = New StreamReader(TemplateFileName)
                While reader.Peek <> -1
                    Line = reader.ReadLine
                    ' Only lines starting with %LABEL% begin an entry, and the next line is taken
                    ' as its text; any other line is ignored. A label on the final line leaves its
                    ' text as Nothing.
                    If Len(Line) >= 7 AndAlso Line.Substring(0, 7) = "%LABEL%" Then
                        TNCnt = TNCnt + 1
                        ReDim Preserve TNA(TNCnt)
                        ReDim Preserve TNL(TNCnt)

                        TNL(TNCnt - 1) = Line
                        List1.Items.Add(Replace(Line, "%LABEL%", ""))
                        Line = reader.ReadLine
                        TNA(TNCnt - 1) = Line
                    End If
                End While
                reader.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & TemplateFileName & vbCrLf & "The template file could not be accessed...", MsgBoxStyle.Exclamation, "Open Template File")
        End Try
    End Sub
    Public Sub SaveTemplates()
        Dim writer As StreamWriter

        Try
            ' Passing False overwrites the whole file, so the arrays must hold every template that
            ' should be kept.
            writer = New StreamWriter(TemplateFileName, False)
            For Count As Short = 0 To TNCnt - 1
                If TNA(Count) <> "**DELETED**" Then
                    writer.WriteLine(TNL(Count))
                    writer.WriteLine(TNA(Count))
                End If
            Next
            writer.Close()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & TemplateFileName & vbCrLf & "Possibly you do not have sufficient permission...", MsgBoxStyle.Exclamation, "Save Template File")
        End Try
    End Sub
    
End Class
