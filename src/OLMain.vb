Option Strict Off
Option Explicit On

Friend Class OLMain
	Inherits System.Windows.Forms.Form
End Class
