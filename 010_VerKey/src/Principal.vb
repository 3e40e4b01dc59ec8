''' <summary>
''' Arranque de VerKey: la conexión a BDSeg del servidor guardado, la empresa y los diálogos de la
''' clave con el mensaje que da la línea de órdenes.
''' </summary>
Module Principal

    Sub Main(ByVal args() As String)
        Dim claServidor As New claseServidor
        claServidor.Leer_servidor()
        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG
        modMsgCve = String.Join(" ", args)
        Dim frmEmpresa As New frmSS_AutorizarEmpresa
        frmEmpresa.ShowDialog()
        If modError Then Return
        Dim frmClave As New frmKey_Clave
        frmClave.ShowDialog()
        Dim frmClave1 As New frmKey_Clave1
        frmClave1.ShowDialog()
    End Sub

End Module
