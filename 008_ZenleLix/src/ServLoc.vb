' Lets the user choose the local SQL Server that holds the BDSeg database, and stores that choice
' in an encrypted one-line file named SvrLoc in the WinLic folder of the current drive. On load
' the form refuses a second running copy, sets the database name and password, and reads the
' stored licence code and server name. Saving tests a connection to the typed server, and only if
' it opens does it rewrite SvrLoc and clear modErr before closing.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class ServLoc

    ''' <summary>
    ''' Widths 3 and 60 mirror the licence-code and server-name positions of the SvrLoc record.
    ''' </summary>
    Structure Parametro
        <VBFixedString(3)> Public Licencia As String
        <VBFixedString(60)> Public Servidor As String
    End Structure

    ''' <summary>
    ''' PruebaConexion_BDSeg2 replaces this connection string before opening.
    ''' </summary>
    Dim cnnBDSeg As New SqlConnection(modstrCnnBDSEG)
    Dim claServidor As New claseServidor
    Dim ExisteCarpeta As Boolean
    Dim bolErrorServidor As Boolean
    Dim strNomSvr As String
    Dim strServerAnt As String
    Dim strNombre As String
    Dim intI As Integer
    Dim intK As Integer
    Dim strSvrLoc As String = "SvrLoc"
    Dim RegPrm As Parametro
    Dim strRegLic As String
    Dim strNomSvrLoc As String
    ''' <summary>
    ''' Drive letter of the working directory plus WinLic, fixed when the form is created; for
    ''' example, a working directory C:\Apps gives C:\WinLic\.
    ''' </summary>
    Dim strPathWinLic As String = Mid(CurDir(), 1, 2) & "\WinLic\"
    Dim FuncCls As New EncDecMD5
    Dim strLinea As String
    Dim strPF As String
    Dim objStreamReader As System.IO.StreamReader
    Dim objDesencriptado As Object
    Dim objStreamWriter As System.IO.StreamWriter
    Dim objEncriptado As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ServLoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' More than one process with this executable's name means another copy is open, so this
        ' one closes before reading SvrLoc.
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Este sistema ya está en ejecución...", "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        modstrBDSEG = "BDSeg"
        modPswSql = "<sql-password>"
        modstrCnnBDSEG = ArmarCadenaBDSeg(strNomSvrLoc)
        ' In this form modErr is cleared only after a successful save, so closing the form any
        ' other way leaves it True.
        modErr = True
        Leer_SvrLoc()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Only the button at index 2 is handled.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  'Grabar
                Cursor.Current = Cursors.WaitCursor
                strNomSvrLoc = txtLoc.Text.Trim
                modstrCnnBDSEG = ArmarCadenaBDSeg(strNomSvrLoc)
                ' An empty result means the test connection opened; any other value is the
                ' exception message.
                If PruebaConexion_BDSeg2() <> "" Then
                    MessageBox.Show("Nombre del servidor local " & Chr(13) & txtLoc.Text.Trim() & " inválido", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    modErr = True
                Else
                    Grabar_SvrLoc()
                    ' Grabar_SvrLoc sets bolErrorServidor when SvrLoc could not be written.
                    If bolErrorServidor = False Then
                        MessageBox.Show("Nombre del servidor local " & Chr(13) & txtLoc.Text.Trim & " autorizado", "Autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        modErr = False
                        Me.Close()
                    End If
                End If
                Cursor.Current = Cursors.Default
                txtLoc.Focus()
        End Select
    End Sub
    Private Function ArmarCadenaBDSeg(ByVal strServidor As String) As String
        Dim csb As New SqlConnectionStringBuilder()
        ' Nothing is turned into an empty string before it is assigned to the builder.
        csb.DataSource = If(strServidor, "")
        csb.UserID = "sa"
        csb.Password = If(modPswSql, "")
        csb.InitialCatalog = If(modstrBDSEG, "")
        Return csb.ConnectionString
    End Function
    ''' <summary>
    ''' Maps connection type 0, 1 or 2 to its six-character access code; any other modCnx leaves
    ''' modAccBD unchanged.
    ''' </summary>
    Private Sub Asignar_modSvrSql()
        Select Case modCnx
            Case 0
                modAccBD = "010010"
            Case 1
                modAccBD = "010110"
            Case 2
                modAccBD = "011010"
        End Select
    End Sub
    ''' <summary>
    ''' This is the reverse of Asignar_modSvrSql, and it also sets a display name; an unknown code
    ''' falls back to 0 and the local label.
    ''' </summary>
    Private Sub Asigna_modCnx()
        Select Case modAccBD
            Case "010010"
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
            Case "010110"
                modCnx = 1
                strNomSvr = "Servidor de RED"
            Case "011010"
                modCnx = 2
                strNomSvr = "Servidor ERP"
            Case Else
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
        End Select
    End Sub

    Private Sub Leer_SvrLoc()
        'Abrir archivo de texto.
        intK = 1
        Try
            ' Changes the process working directory, so the relative name SvrLoc resolves inside
            ' WinLic.
            ChDir(strPathWinLic)
            objStreamReader = New System.IO.StreamReader(strSvrLoc)
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()

            Try
                strRegLic = Mid(strLinea, 1, 3).Trim
            Catch ex As Exception
                strRegLic = ""
            End Try
            ' Left-pads the code with zeros to three characters, so '7' becomes '007'; Mid caps it
            ' at three, so the count is never negative.
            strRegLic = StrDup(3 - Len(strRegLic.Trim), "0") & strRegLic.Trim
            Try
                ' Characters 4 to 63 hold the name, which Grabar_SvrLoc pads with spaces.
                strNomSvrLoc = Mid(strLinea, 4, 60).Trim
            Catch ex As Exception
                strNomSvrLoc = ""
            End Try

            objStreamReader.Close()
        Catch ex As Exception
            ' On failure the fields keep their previous values.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
            MessageBox.Show(ex.Message.ToString & vbCr & "LicPc.key.  Ejecute Licencia Pc en Servidor" & vbCr & "GenKey", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Grabar_SvrLoc()
        bolErrorServidor = False
        Try
            ChDir(strPathWinLic)
            ' The licence code read at load is written back unchanged; only the server name comes
            ' from the text box.
            strLinea = ""
            strLinea = strLinea & StrDup(3 - Len(strRegLic.Trim), "0") & strRegLic.Trim
            ' The name is padded with spaces to 60 characters, so the line is 3 licence digits
            ' plus 60 name characters. This matches the reader's fixed positions 1-3 and 4-63. A
            ' name over 60 characters, or no licence code read, throws before the file is opened,
            ' so SvrLoc keeps its contents and the error is shown.
            strLinea = strLinea & strNomSvrLoc & StrDup(60 - Len(strNomSvrLoc), " ")
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            ' False overwrites the file rather than appending to it.
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strSvrLoc, False)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorServidor = True
        End Try
    End Sub

    Public Function PruebaConexion_BDSeg2(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' The connection is closed and disposed whether or not Open succeeds, so this only reports
        ' whether the server is reachable.
        If cnnBDSeg.State <> ConnectionState.Open Then
            Try
                cnnBDSeg.ConnectionString = modstrCnnBDSEG
                cnnBDSeg.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message()
            Finally
                cnnBDSeg.Close()
                cnnBDSeg.Dispose()
            End Try
        Else
            Return ""
        End If
    End Function
End Class
