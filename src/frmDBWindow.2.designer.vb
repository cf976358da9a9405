Partial Class frmDBWindow
	Inherits System.Windows.Forms.Form

End Class
