Public Class frmKey_Clave

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

    Private Sub frmKey_Clave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows modMsgCve, which must be set before this form loads.
        lblAutorizacion.Text = modMsgCve
    End Sub

End Class
