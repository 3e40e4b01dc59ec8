''' <summary>
''' Lets a user authorize or remove a network SQL server name by creating or deleting a marker file
''' named after it under SierraDocs\Red on the current drive. On load it refuses a second instance,
''' reads the stored server through claServidor, fixes the network access mode and ensures the
''' folders exist. Saving puts the typed name into the shared modSvrSql only while claServidor
''' validates it and the marker is written, then restores the previous name.
''' </summary>
Public Class Red

    Dim claServidor As New claseServidor
    ''' <summary>
    ''' Mid keeps the drive and colon of the current directory, so C:\Apps gives C:\SierraDocs; all
    ''' four paths use the directory at construction time.
    ''' </summary>
    Dim strPathSierraDocs As String = Mid(CurDir(), 1, 2) & "\SierraDocs"
    Dim strPathSierraDocsRed As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Red"
    Dim strPathSierraDocsErp As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Erp"
    Dim strPathSierraDocsImg As String = Mid(CurDir(), 1, 2) & "\SierraDocs\Imag\sierra.ico"

    Dim ExisteCarpeta As Boolean

    ''' <summary>
    ''' Copied from claServidor.bolValidaSvr, so a true value there counts as failure.
    ''' </summary>
    Dim bolErrorServidor As Boolean
    Dim strNomSvr As String
    Dim strServerAnt As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Red_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The count includes this process, so more than one means another copy is running, and the
        ' form closes before touching settings or folders.
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Este sistema ya está en ejecución...", "Status", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.Close()
            Exit Sub
        End If

        claServidor.Leer_servidor()

        ' This dialog validates network servers whatever mode LicSvr.key holds, as Form1 forces modCnx = 1.
        modAccBD = "010110"
        Asigna_modCnx()

        Verifica_Carpeta()

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        ' Indexes count every toolbar button, so inserting or reordering buttons changes which
        ' case runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2  'Grabar

                strServerAnt = modSvrSql
                ' Valida_servidor works on the shared modSvrSql, so the typed name must go there
                ' first.
                modSvrSql = txtRed.Text.Trim
                Cursor.Current = Cursors.WaitCursor

                ' Rebuilds modAccBD from modCnx, which Load set to the network mode.
                Asignar_modSvrSql()

                claServidor.Valida_servidor()

                bolErrorServidor = claServidor.bolValidaSvr

                ' The marker is written only after validation passes; a failed copy then flips the
                ' flag, so the message shows NO AUTORIZADO.
                If bolErrorServidor = False Then Crear_Nombre()
                If bolErrorServidor = False Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor de RED " & modSvrSql & "  " & Chr(13) & "  " & " AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor de RED " & modSvrSql & "  " & Chr(13) & "  " & " NO AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If

                modSvrSql = strServerAnt
                Cursor.Current = Cursors.Default

            Case 4  'Borrar

                Cursor.Current = Cursors.Default

                Try

                    ' Deleting a name that has no marker file reports NO EXISTE; any other failure
                    ' shows its error.
                    ChDir(strPathSierraDocsRed)
                    My.Computer.FileSystem.DeleteFile(strPathSierraDocsRed & "\" & txtRed.Text.Trim)
                    MessageBox.Show("Nombre del servidor de RED " & txtRed.Text.Trim & "  " & Chr(13) & "BORRADO", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As IO.FileNotFoundException
                    MessageBox.Show("Nombre del servidor de RED " & txtRed.Text.Trim & "  " & Chr(13) & "NO EXISTE", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' Sits outside the Try, so the box is cleared on success and on either failure.
                txtRed.Text = ""

                Cursor.Current = Cursors.Default

        End Select

    End Sub

    ''' <summary>
    ''' The marker file is named after the server and has the icon's content. A copy error is shown
    ''' and sets bolErrorServidor, so the server is not reported as authorized.
    ''' </summary>
    Private Sub Crear_Nombre()
        Try
            ChDir(strPathSierraDocsRed)
            FileCopy(strPathSierraDocsImg, strPathSierraDocsRed & "\" & txtRed.Text.Trim)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorServidor = True
        End Try
    End Sub

    Private Sub Asignar_modSvrSql()

        ' Chr(48) and Chr(49) are the characters 0 and 1, matching the strings Asigna_modCnx
        ' tests; a modCnx outside 0 to 2 leaves modAccBD unchanged.
        Select Case modCnx
            Case 0
                modAccBD = Chr(48) & Chr(49) & Chr(48) & Chr(48) & Chr(49) & Chr(48)  'Local
            Case 1
                modAccBD = Chr(48) & Chr(49) & Chr(48) & Chr(49) & Chr(49) & Chr(48)  'Red
            Case 2
                modAccBD = Chr(48) & Chr(49) & Chr(49) & Chr(48) & Chr(49) & Chr(48)  'ERP
        End Select

    End Sub

    Private Sub Asigna_modCnx()

        ' Unrecognized strings fall back to the local mode; strNomSvr set here is the caption of
        ' both save messages.
        Select Case modAccBD
            Case Chr(48) & Chr(49) & Chr(48) & Chr(48) & Chr(49) & Chr(48)  'Local
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
            Case Chr(48) & Chr(49) & Chr(48) & Chr(49) & Chr(49) & Chr(48)  'Red
                modCnx = 1
                strNomSvr = "Servidor de RED"
            Case Chr(48) & Chr(49) & Chr(49) & Chr(48) & Chr(49) & Chr(48)  'ERP
                modCnx = 2
                strNomSvr = "Servidor ERP"
            Case Else
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
        End Select

    End Sub

    ''' <summary>
    ''' The parent folder is created before Red and Erp, since MkDir needs it; errors are swallowed,
    ''' so a missing folder only surfaces later as a copy or delete error.
    ''' </summary>
    Private Sub Verifica_Carpeta()

        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocs)

        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocs)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocsRed)

        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsRed)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocsErp)

        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsErp)
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
