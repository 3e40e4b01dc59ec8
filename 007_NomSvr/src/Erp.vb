''' <summary>
''' Form that authorizes or removes ERP server names by keeping one marker file per name in the
''' SierraDocs\Erp folder on the current drive. On load it refuses to run a second copy, reads the
''' saved server settings through claseServidor, and makes sure the SierraDocs folders exist. The
''' authorize button puts the typed name into the shared modSvrSql and asks claseServidor to
''' validate it. It writes the marker only if validation passed, then restores the previous value.
''' The delete button removes the marker, and both actions report their outcome through modAlta and
''' modBaja.
''' </summary>
Public Class Erp

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Dim claServidor As New claseServidor
    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps only the drive part of the working directory, so with CurDir() =
    ''' "C:\Apps\Sierra" every path below is rooted at C:\SierraDocs.
    ''' </summary>
    Dim strPathSierraDocs As String = Mid(CurDir(), 1, 2) & "\SierraDocs"
    Dim strPathSierraDocsRed As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Red"
    Dim strPathSierraDocsErp As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Erp"
    ''' <summary>
    ''' Crear_Nombre copies this icon file as the content of each marker file.
    ''' </summary>
    Dim strPathSierraDocsImg As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Imag\sierra.ico"

    Dim ExisteCarpeta As Boolean
    Dim bolErrorServidor As Boolean

    Dim strNomSvr, strServerAnt As String

    Private Sub Erp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Another process with the same process name counts as a running copy, so this one closes
        ' before it touches any settings or folders.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Este sistema ya está en ejecución...", _
            "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' Leer_servidor must run first because it fills modSvrSql and the other shared settings
        ' that later validation relies on.
        claServidor.Leer_servidor()
        Verifica_Carpeta()

        modAlta = True
        modBaja = True

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' The index counts every entry in tbaPrincipal.Buttons, so reordering or inserting buttons
        ' changes which action each case runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ' Valida_servidor reads the shared modSvrSql, so the typed name is swapped in only
                ' for validation, and the saved value is put back below whatever the outcome.
                strServerAnt = modSvrSql
                modSvrSql = txtErp.Text.Trim
                Cursor.Current = Cursors.WaitCursor
                'ejecuto validación para obtener las acciones dentro de la BDSeg
                claServidor.Valida_servidor()
                '
                'obtengo resultado del error del servidor
                bolErrorServidor = claServidor.bolValidaSvr
                ' Crear_Nombre sets bolErrorServidor itself when the copy fails, so the second
                ' test sees that and reports the name as not authorized.
                If bolErrorServidor = False Then Crear_Nombre()
                If bolErrorServidor = False Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor ERP " & modSvrSql & "  " & Chr(13) & "   AUTORIZADO... ", _
                                "Conexión ERP autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    modAlta = True
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor ERP " & modSvrSql & "  " & Chr(13) & "   NO AUTORIZADO... ", _
                                "Conexión ERP no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    modAlta = False
                End If

                modSvrSql = strServerAnt
                Cursor.Current = Cursors.Default

            Case 4

                Cursor.Current = Cursors.Default

                Try
                    ChDir(strPathSierraDocsErp)
                    ' A name that resolves outside the Erp folder makes Ruta_ServidorErp throw
                    ' ArgumentException, which lands in the general Catch and is shown as an
                    ' error.
                    My.Computer.FileSystem.DeleteFile(Ruta_ServidorErp(txtErp.Text.Trim))
                    'Borrado del Servidor
                    MessageBox.Show("Nombre del servidor ERP " & txtErp.Text.Trim & "  " & Chr(13) & "BORRADO", _
                                    "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' modBaja becomes True only after a successful delete; on either failure it
                    ' keeps its previous value.
                    modBaja = True
                Catch ex As System.IO.FileNotFoundException
                    MessageBox.Show("Nombre del servidor ERP " & txtErp.Text.Trim & "  " & Chr(13) & "NO EXISTE", _
                        "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    ' Se ha producido un error.
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' The box is cleared after every delete attempt, whether or not it succeeded.
                txtErp.Text = ""
                Cursor.Current = Cursors.Default


        End Select
    End Sub

    Private Sub Crear_Nombre()

        Try
            ChDir(strPathSierraDocsErp)
            FileCopy(strPathSierraDocsImg, Ruta_ServidorErp(txtErp.Text.Trim))
        Catch ex As Exception
            ' Without its marker the server is not authorized.
            MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorServidor = True
        End Try
    End Sub

    ''' <summary>
    ''' Builds the absolute marker path for a server name and rejects any name that resolves outside
    ''' the Erp folder. For example, "..\x" resolves to C:\SierraDocs\x, which no longer starts with
    ''' the Erp base, so the function throws. The separator is forced onto the end of the base so
    ''' that a sibling folder such as ErpOld cannot pass the prefix test.
    ''' </summary>
    Private Function Ruta_ServidorErp(ByVal strNombre As String) As String
        Dim strBase As String = System.IO.Path.GetFullPath(strPathSierraDocsErp).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        Dim strRuta As String = System.IO.Path.GetFullPath(strBase & strNombre)
        If Not strRuta.StartsWith(strBase, StringComparison.OrdinalIgnoreCase) Then
            Throw New ArgumentException("Nombre del servidor ERP no válido")
        End If
        Return strRuta
    End Function

    ''' <summary>
    ''' Maps modCnx to the modAccBD code that Asigna_modCnx maps back; a modCnx outside 0 to 2
    ''' leaves modAccBD unchanged.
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
    ''' Reverse of Asignar_modSvrSql that also sets the display text; an unrecognized or empty code
    ''' falls back to connection 0, the local server.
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

    ''' <summary>
    ''' Creates the base folder before its Red and Erp subfolders and ignores any failure to create
    ''' them, so a missing folder first shows up when a later file operation uses it.
    ''' </summary>
    Private Sub Verifica_Carpeta()
        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocs)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocs)
            Catch excp As Exception

            End Try
        End If

        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocsRed)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsRed)
            Catch excp As Exception

            End Try
        End If

        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocsErp)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsErp)
            Catch excp As Exception

            End Try
        End If

    End Sub

End Class
