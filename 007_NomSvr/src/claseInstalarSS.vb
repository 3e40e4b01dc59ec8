Imports System.IO

''' <summary>
''' Escribe ss.dat (un registro EncDecMD5 de campos de ancho fijo) en la carpeta de utilerías de
''' Program Files cuando la carpeta existe y el archivo no, y lo lee en mPswUsr … mPswLic y mFecVal.
''' Cada clave ocupa 8 caracteres, como la clave del servidor en LicSvr.key. mFecVal es la fecha en
''' que se escribió ss.dat por primera vez; un ss.dat existente la conserva.
''' </summary>
Public Class claseInstalarSS

    Private strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Private strPsw As String = "<clave>"
    Private FuncCls As New EncDecMD5

    Public Sub Instalar_PswSS()
        Dim strPF As String = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        Dim strPathSsDat As String = strPF & strDirUti & "ss.dat"
        mPswUsr = ""
        Try
            If Directory.Exists(strPF & strDirUti) AndAlso Not File.Exists(strPathSsDat) Then
                Dim strLinea As String = ""
                For intI As Integer = 1 To 8
                    strLinea &= strPsw.PadRight(8)
                Next
                strLinea &= Format(Today, "yyyy-MM-dd")
                File.WriteAllText(strPathSsDat, FuncCls.EncryptPassword(strLinea) & vbCrLf)
            End If
            Dim strReg As String = FuncCls.DecryptPassword(File.ReadAllLines(strPathSsDat)(0))
            mPswUsr = Mid(strReg, 1, 8).Trim
            mPswDoc = Mid(strReg, 9, 8).Trim
            mPswSft = Mid(strReg, 17, 8).Trim
            mPswUti = Mid(strReg, 25, 8).Trim
            mPswSql = Mid(strReg, 33, 8).Trim
            mPswBd = Mid(strReg, 41, 8).Trim
            mPswSrv = Mid(strReg, 49, 8).Trim
            mPswLic = Mid(strReg, 57, 8).Trim
            mFecVal = Mid(strReg, 65, 10).Trim
        Catch ex As Exception
        End Try
    End Sub

End Class
