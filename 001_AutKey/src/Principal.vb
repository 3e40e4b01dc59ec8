''' <summary>
''' Arranque de AutKey: las cadenas de conexión del servidor guardado, el acceso y, autorizado, la
''' consulta de licencias.
''' </summary>
Module Principal

    Sub Main()
        Dim claServidor As New claseServidor
        claServidor.Leer_servidor()
        modstrBDSEG = "BDSeg" : modstrBDAUT = "BDAut" : modstrBDCxc = "BDCxc" : modstrBDOpe = "BDOpe"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG
        modstrCnnBDAUT = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDAUT
        modstrCnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc
        modstrCnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe
        Dim frmAcceso As New frmSeg_Acceso
        frmAcceso.ShowDialog()
        If modPassword Then
            Application.Run(New frmAut_ConsultarLicencias)
        End If
    End Sub

End Module
