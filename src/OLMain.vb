Option Strict Off
Option Explicit On
Imports Outlook = Microsoft.Office.Interop.Outlook

Friend Class OLMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the settings from HKCU\SOFTWARE\RegistryKeyString. An empty account means evaluation
	''' mode; the password is stored as MyEncrypt gave it.
	''' </summary>
	Private Sub OLMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Account = GetValue(RegistryKeyString, "Account")
		If Account = "" Then Account = EVAL_ACCOUNT
		Password = MyDecrypt(GetValue(RegistryKeyString, "Password"))
		MailAddress = GetValue(RegistryKeyString, "MailAddress")
		If MailAddress = "" Then MailAddress = MailAddressString
		DefaultContacts = GetValue(RegistryKeyString, "DefaultContacts")
		If DefaultContacts = "" Then DefaultContacts = "Contacts"
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Using frmContacts As New OLContacts
			frmContacts.ShowDialog()
		End Using
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Using frmTemplates As New OLTSSMSTemplates
			frmTemplates.ShowDialog()
		End Using
	End Sub

	''' <summary>
	''' Mails the message to the gateway: the subject is the account, the body the password, the
	''' mobile numbers joined by ";" and the text, one to a line. In evaluation mode nothing is sent
	''' until OLEval has set AllowEvaluation, and then only to the first recipient with the first
	''' 100 characters.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Recipients As String
		Dim Msg As String
		Dim i As Integer
		If ListView1.Items.Count = 0 Or Text1.Text = "" Then
			MsgBox("You must supply at least one recipient and a message...", MsgBoxStyle.Exclamation, "Insufficient Data")
			Exit Sub
		End If
		If Account = EVAL_ACCOUNT And AllowEvaluation = False Then
			Using frmEval As New OLEval
				frmEval.ShowDialog()
			End Using
			Exit Sub
		End If

		Recipients = ListView1.Items(0).SubItems(1).Text
		Msg = Text1.Text
		If Account = EVAL_ACCOUNT Then
			Msg = Microsoft.VisualBasic.Left(Msg, 100)
		Else
			For i = 1 To ListView1.Items.Count - 1
				Recipients = Recipients & ";" & ListView1.Items(i).SubItems(1).Text
			Next i
		End If

		olMail = olApp.CreateItem(Outlook.OlItemType.olMailItem)
		olMail.To = MailAddress
		olMail.Subject = Account
		olMail.Body = Password & vbCrLf & Recipients & vbCrLf & Msg
		olMail.Send()
		Me.Close()
	End Sub

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim frmDebug As New OLDebug
		frmDebug.Show()
	End Sub
End Class
