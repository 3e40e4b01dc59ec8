Option Explicit On 

Imports System.Data
Imports System.Data.SqlClient
Imports System.Object

Public Class claseServidor

    Private cnnBDSEG As New SqlConnection

    Private strcnnBDSEG As String

    Private strBDSEG As String
    Private strSvrSql As String
    Private strPsw As String = "<sql-password>"

    Private strRegistro As String
    Private strServidor As String

    Private strFue As String

    Private RegSvr As New RegistroServidor
    ''' <summary>
    ''' Rooted on the current drive like the folders in Erp; Leer_servidor recomputes it from the
    ''' current directory on each call.
    ''' </summary>
    Dim strSvr As String = Mid(CurDir(), 1, 2) & "\" & "WinLic\LicSvr.key"

    Private BolErrorSvr As String

    Private intI As Integer

    Private FuncCls As New EncDecMD5
    Private strLinea As String
    Private objStreamReader As System.IO.StreamReader
    Private objDesencriptado As Object
    Private objStreamWriter As System.IO.StreamWriter
    Private objEncriptado As Object

    ''' <summary>
    ''' False means the last Valida_servidor call accepted the server; each call starts from True.
    ''' </summary>
    Public ReadOnly Property bolValidaSvr() As Boolean
        Get
            bolValidaSvr = BolErrorSvr
        End Get
    End Property

    ''' <summary>
    ''' Reads the first line of LicSvr.key, decrypts it and splits it into fixed-width fields:
    ''' server at 1 to 50, password at 51 to 58, access code at 59 to 64 and second access code at
    ''' 65 to 70. If the file is missing or unreadable, the globals stay as emptied just below.
    ''' </summary>
    Public Sub Leer_servidor()

        strSvr = Mid(CurDir(), 1, 2) & "\" & "WinLic\LicSvr.key"

        ' Inicializamos las variables.
        modSvrSql = ""
        modPswSql = ""
        modAccBD = ""
        modAccBD2 = ""
        modNomSvrSql = ""
        Try
            ' Abrimos el fichero usando StreamReader.
            objStreamReader = New System.IO.StreamReader(strSvr)

            '# Leemos una línea del fichero.
            strLinea = objStreamReader.ReadLine()

            'Desencriptamos la linea
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            modSvrSql = Mid(strLinea, 1, 50).Trim
            modPswSql = Mid(strLinea, 51, 8).Trim
            ' The password read from the file is replaced by mPswSql.
            modPswSql = mPswSql 'oculto la clave
            modAccBD = Mid(strLinea, 59, 6).Trim
            modAccBD2 = Mid(strLinea, 65, 6).Trim

            modNomSvrSql = modSvrSql

            ' modNomSvrSql keeps only the part before the first backslash, so "HOST\SQLEXPRESS"
            ' becomes "HOST"; a name without a backslash is kept whole.
            For Me.intI = 1 To Len(modNomSvrSql)
                If Mid(modNomSvrSql, Me.intI, 1) = "\" Then
                    modNomSvrSql = Mid(modNomSvrSql, 1, Me.intI - 1)
                    Exit For
                End If
            Next

            ' Cerramos el fichero.
            objStreamReader.Close()
        Catch ex As Exception
            ' Cerramos el fichero.
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes Leer_servidor's layout: the server padded to 50 characters, the password padded to 8,
    ''' then both access codes, encrypted as one line that replaces the file's content. Exceptions
    ''' are caught with no report, so the caller gets no sign of a failed write.
    ''' </summary>
    Public Sub Grabar_servidor()
        Try
            ' Abrir fichero.
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strSvr, False)
            strLinea = ""
            strLinea &= modSvrSql & StrDup(50 - Len(modSvrSql), " ")
            strLinea &= modPswSql & StrDup(08 - Len(modPswSql), " ")
            strLinea &= modAccBD
            strLinea &= modAccBD2
            '
            ' Encriptamos la linea.
            objEncriptado = FuncCls.EncryptPassword(strLinea)

            ' Escribimos el array en una línea en el fichero.
            objStreamWriter.WriteLine(objEncriptado.ToString)

            '# Cerramos el objeto StreamWriter(el fichero). 
            objStreamWriter.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Valida_servidor()

        ' Because the flag starts as failed, any modCnx outside 0 to 2 is rejected.
        BolErrorSvr = True
        Select Case modCnx
            Case 0
                ' Local mode is accepted without any connection test.
                BolErrorSvr = False
            Case 1, 2
                Try
                    strBDSEG = "BDSeg"
                    Dim cnnBuilder As New SqlConnectionStringBuilder
                    cnnBuilder.DataSource = If(modSvrSql, "")
                    cnnBuilder.UserID = "sa"
                    cnnBuilder.Password = strPsw
                    cnnBuilder.InitialCatalog = strBDSEG
                    strcnnBDSEG = cnnBuilder.ConnectionString
                    ' Any message returned by the connection test leaves the server rejected.
                    If PruebaConexion_BDSeg = "" Then
                        BolErrorSvr = False
                    End If

                Catch ex As Exception
                    MessageBox.Show("No existe servidor autorizado " & modSvrSql & Chr(13) & _
                   "Licencia SSxxxxxx.key en \SierraLics.", "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select

    End Sub

    ''' <summary>
    ''' Tests the stored connection string by opening the connection and then, in Finally, closing
    ''' and disposing it. Returns an empty string on success and the error text on failure. If the
    ''' connection is already open, it returns an empty string without testing.
    ''' </summary>
    Public Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", _
    Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        If cnnBDSEG.State <> ConnectionState.Open Then
            Try
                cnnBDSEG.ConnectionString = strcnnBDSEG
                cnnBDSEG.Open()
                Return ""
            Catch ex As Exception
                MessageBox.Show(ex.Message.Trim)
                Return ex.Message
            Finally
                cnnBDSEG.Close()
                cnnBDSEG.Dispose()
            End Try
        End If
        Return ""
    End Function

End Class
