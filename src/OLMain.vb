Option Strict Off
Option Explicit On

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

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim frmDebug As New OLDebug
		frmDebug.Show()
	End Sub
End Class
