<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OLMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.ListView1 = New System.Windows.Forms.ListView
		Me._ListView1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Command4
		'
		Me.Command4.Location = New System.Drawing.Point(376, 64)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(100, 30)
		Me.Command4.TabIndex = 3
		Me.Command4.Text = "&Debug"
		'
		'Command3
		'
		Me.Command3.Location = New System.Drawing.Point(376, 326)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(100, 30)
		Me.Command3.TabIndex = 7
		Me.Command3.Text = "&Send"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(376, 256)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(100, 30)
		Me.Command2.TabIndex = 6
		Me.Command2.Text = "&Templates..."
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(376, 28)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(100, 30)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "&Contacts..."
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(8, 256)
		Me.Text1.MaxLength = 160
		Me.Text1.Multiline = True
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(360, 100)
		Me.Text1.TabIndex = 5
		'
		'ListView1
		'
		Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2})
		Me.ListView1.FullRowSelect = True
		Me.ListView1.Location = New System.Drawing.Point(8, 28)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(360, 200)
		Me.ListView1.TabIndex = 1
		Me.ListView1.View = System.Windows.Forms.View.Details
		'
		'_ListView1_ColumnHeader_1
		'
		Me._ListView1_ColumnHeader_1.Text = "Name"
		Me._ListView1_ColumnHeader_1.Width = 200
		'
		'_ListView1_ColumnHeader_2
		'
		Me._ListView1_ColumnHeader_2.Text = "Mobile"
		Me._ListView1_ColumnHeader_2.Width = 150
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(360, 18)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Recipients"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 236)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(360, 18)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Message"
		'
		'OLMain
		'
		Me.ClientSize = New System.Drawing.Size(484, 366)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.ListView1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "OLMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SMS"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
