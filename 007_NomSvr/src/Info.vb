''' <summary>
''' Ventana del botón Info: explica los tipos de conexión Local, Red e Internet (ERP).
''' </summary>
Public Class Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As New Label
    Friend WithEvents btnCerrar As New Button

    Public Sub New()
        MyBase.New()
        Text = "Información de los tipos de conexión"
        ClientSize = New Size(420, 230)
        ' This is a fixed dialog without maximize or minimize buttons, centred on its owner when
        ' opened with ShowDialog.
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ' The label is sized for the three fixed paragraphs, so longer text needs a larger label
        ' and window.
        lblInfo.SetBounds(12, 12, 396, 170)
        lblInfo.Text = "Local: el servidor SQL está en esta misma computadora, por ejemplo (local)." & vbCrLf & vbCrLf & _
            "Red: el servidor SQL está en otra computadora de la red local; se indica su nombre, por ejemplo SERVIDOR\SQLEXPRESS." & vbCrLf & vbCrLf & _
            "Internet (ERP): el servidor SQL se alcanza por Internet con su nombre o dirección, por ejemplo erp.empresa.com,1433."
        btnCerrar.SetBounds(320, 192, 88, 26)
        btnCerrar.Text = "Cerrar"
        ' DialogResult OK lets Cerrar close the dialog without a click handler, and AcceptButton
        ' makes Enter do the same.
        btnCerrar.DialogResult = DialogResult.OK
        AcceptButton = btnCerrar
        Controls.Add(lblInfo)
        Controls.Add(btnCerrar)
    End Sub

End Class
