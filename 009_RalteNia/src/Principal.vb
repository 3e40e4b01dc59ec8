Imports System.IO

''' <summary>
''' Arranque de RalteNia: lee la licencia actual (WinLic\SS000000.key y su SierraLics\SSxxxxxx.key,
''' en las posiciones que lee NomSvr) y muestra los sistemas autorizados.
''' </summary>
Module Principal

    Sub Main()
        Dim FuncCls As New EncDecMD5
        Dim strLinea As String
        modClaveLicencia = "" : modNombreEmpresa = "" : modAutorizaciones = "" : modLicPc = ""
        Try
            strLinea = FuncCls.DecryptPassword(File.ReadAllLines(Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key")(0))
            modClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            strLinea = FuncCls.DecryptPassword(File.ReadAllLines(modPathLics & "\SS" & modClaveLicencia & ".key")(0))
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
        Catch ex As Exception
        End Try
        Application.Run(New frmKey_SistemasAutorizados)
    End Sub

End Module
