Public Class SendTests
    <Fact>
    Public Sub AnEvaluationGoesOutOnlyAfterTheNoticeAllowsItToOneRecipientAnd100Characters()
        AllowEvaluation = 0
        SmsWindow(
            Sub(main)
                main.ListView1.Items.Add("Smith, Ann").SubItems.Add("+447700900001")
                main.ListView1.Items.Add("Brown, Carol").SubItems.Add("+447700900002")
                main.Text1.Text = New String("x"c, 120)

                ' While AllowEvaluation is unset, each send only shows the notice and mails
                ' nothing. The notice's Command1 sets AllowEvaluation, so the third send goes out.
                Assert.Equal("", Sent(Sub() Modal(Of OLEval)(AddressOf main.Command3.PerformClick, Sub(eval) eval.Command2.PerformClick())))
                Assert.Equal("", Sent(Sub() Modal(Of OLEval)(AddressOf main.Command3.PerformClick, Sub(eval) eval.Command1.PerformClick())))
                ' The body is the empty password line, then only the first number, then 100 of the
                ' 120 x's. Replace evens out the console's line ends.
                Assert.Equal(
                    "To: " & MailAddressString & vbLf & "Subject: " & EVAL_ACCOUNT & vbLf &
                    vbCrLf & "+447700900001" & vbCrLf & New String("x"c, 100) & vbLf,
                    Sent(AddressOf main.Command3.PerformClick).Replace(Environment.NewLine, vbLf))
                ' Me.Close after Send hides the SMS window.
                Assert.False(main.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub SendWithNoRecipientWarnsAndSendsNothing()
        SmsWindow(
            Sub(main)
                main.Text1.Text = "Hello"
                Dim title As String = Nothing
                ' With no rows in ListView1, Command3 stops at the message box before any mail is
                ' made.
                Assert.Equal("", Sent(Sub() title = Warning(AddressOf main.Command3.PerformClick)))
                Assert.Equal("Insufficient Data", title)
            End Sub)
    End Sub
End Class
