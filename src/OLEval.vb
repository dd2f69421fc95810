Option Strict Off
Option Explicit On
Friend Class OLEval
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Sets AllowEvaluation before closing; setting that flag is the only thing that distinguishes
	''' this button from Command2, which just closes.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		AllowEvaluation = True
		Me.Close()
		
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Rebuilds the notice at load time, replacing the designer's one-line text; each paragraph
	''' ends with two line breaks, so paragraphs are separated by a blank line in the multiline box.
	''' </summary>
	Private Sub OLEval_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Text1.Text = "This is an evaluation version of the software." & vbCrLf & vbCrLf
		Text1.Text = Text1.Text & "You may send a limited number of messages using this evaluation version. Evaluation messages are limited to 100 characters." & vbCrLf & vbCrLf
		Text1.Text = Text1.Text & "The evaluation version only accepts the first recipient you supply." & vbCrLf & vbCrLf
		Text1.Text = Text1.Text & "Enter an account and password using the accounts button to turn this evaluation version into a full live version." & vbCrLf & vbCrLf
		Text1.Text = Text1.Text & "If you want to continue and send the message in evaluation mode, choose the appropriate button below and click on the send message button again." & vbCrLf & vbCrLf
	End Sub
End Class
