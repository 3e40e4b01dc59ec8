' Registers or removes a network server name by keeping one marker file per server in a
' SierraDocs\Red folder on the current drive. On load the form closes if another copy of the
' program is already running; otherwise it calls claServidor.Leer_servidor and makes sure the
' folder tree exists. The Add button cleans and checks the typed name and puts it in the shared
' modSvrSql for the length of claServidor.Valida_servidor, whose result comes back through
' bolValidaSvr. It creates the marker only on success and then restores the earlier modSvrSql. The
' Delete button removes the marker of the cleaned name, and the outcomes land in the shared flags
' modAlta and modBaja.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class Red

    Private claServidor As New claseServidor
    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps the drive part of the current directory when the form is created,
    ''' so a current directory of "C:\App\Bin" gives "C:\SierraDocs".
    ''' </summary>
    Dim strPathSierraDocs As String = Mid(CurDir(), 1, 2) + "\SierraDocs"
    Dim strPathSierraDocsRed As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Red"
    Dim strPathSierraDocsErp As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Erp"
    ''' <summary>
    ''' A copy of this icon file, named after the server, is the marker that records an authorized
    ''' server.
    ''' </summary>
    Dim strPathSierraDocsImg As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Imag\sierra.ico"
    Dim ExisteCarpeta As Boolean
    ''' <summary>
    ''' Set from the validation result and forced True if the marker copy fails, so it covers both
    ''' steps.
    ''' </summary>
    Dim bolErrorServidor As Boolean
    Dim strNomSvr As String
    Dim strServerAnt As String

    Dim strNombre As String
    ''' <summary>
    ''' intI is a field shared by Sustituir_caracter and Valida_Caracter as their loop counter.
    ''' </summary>
    Dim intI As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Red_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Si ya hay otra instancia de este programa en ejecución, avisar y cerrar esta ventana
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Este sistema ya está en ejecución...", "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            ' Exit Sub stops the closing form from reading the server or creating folders.
            Exit Sub
        End If

        claServidor.Leer_servidor()
        Verifica_Carpeta()
        ' modAlta stays False until an Add succeeds.
        modAlta = False
        modBaja = True
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2  'Alta de Servidor
                ' modSvrSql is overwritten only so it can be validated, and it is put back at the
                ' end of this case.
                strServerAnt = modSvrSql
                strNombre = txtRed.Text.Trim
                ' Slashes become "_" before the check, so they never fail it. modSvrSql below
                ' still takes the raw text: "SRV\SQL" is validated as is, but its marker is named
                ' "SRV_SQL".
                Sustituir_caracter()
                If Valida_Caracter() Then
                    modSvrSql = txtRed.Text.Trim
                    Cursor.Current = Cursors.WaitCursor
                    claServidor.Valida_servidor()
                    bolErrorServidor = claServidor.bolValidaSvr
                    ' Crear_Nombre can itself set bolErrorServidor, which is why the flag is
                    ' tested again before the message.
                    If bolErrorServidor = False Then Crear_Nombre()
                    If bolErrorServidor = False Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("Nombre del servidor de RED " & modSvrSql & "  " & Chr(13) & "   AUTORIZADO... ", "Conexión RED autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        modAlta = True
                    Else
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("Nombre del servidor de RED " & modSvrSql & "  " & Chr(13) & "   NO AUTORIZADO... ", "Conexión RED no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        modAlta = False
                    End If
                    ' The previous server is restored whether or not validation passed.
                    modSvrSql = strServerAnt
                    Cursor.Current = Cursors.Default
                End If

            Case 4  'Borrar nombre de servidor
                Cursor.Current = Cursors.Default
                strNombre = txtRed.Text.Trim
                Sustituir_caracter()
                Try
                    ' ChDir changes the process-wide current directory. The delete itself uses a
                    ' full path.
                    ChDir(strPathSierraDocsRed)
                    My.Computer.FileSystem.DeleteFile(strPathSierraDocsRed & "\" & strNombre)
                    MessageBox.Show("Nombre del servidor de RED " & strNombre & "  " & Chr(13) & "BORRADO", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    modBaja = True
                Catch ex As IO.FileNotFoundException
                    MessageBox.Show("Nombre del servidor de RED " & strNombre & "  " & Chr(13) & "NO EXISTE", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ' The text box is cleared after every delete attempt, whether it succeeded or
                ' failed.
                txtRed.Text = ""
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub Sustituir_caracter()
        ' The Mid statement replaces one character in place, so "A/B\C" becomes "A_B_C" without
        ' changing the length.
        For intI = 1 To Len(strNombre)
            If Mid(strNombre, intI, 1) = "\" Or Mid(strNombre, intI, 1) = "/" Then
                Mid(strNombre, intI, 1) = "_"
            End If
        Next
    End Sub

    ''' <summary>
    ''' The marker is a copy of the icon file named after the server. A copy error is shown and
    ''' sets bolErrorServidor, so the server is not reported as authorized.
    ''' </summary>
    Private Sub Crear_Nombre()
        Try
            ChDir(strPathSierraDocsRed)
            FileCopy(strPathSierraDocsImg, strPathSierraDocsRed & "\" & strNombre)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorServidor = True
        End Try
    End Sub

    ''' <summary>
    ''' Maps a connection index to its access code and is the inverse of Asigna_modCnx. A modCnx
    ''' outside 0 to 2 leaves modAccBD unchanged.
    ''' </summary>
    Private Sub Asignar_modSvrSql()
        'asigna servidor a utlizar
        Select Case modCnx
            Case 0 'Servidor local
                modAccBD = "010010"
            Case 1 'Servidor de RED
                modAccBD = "010110"
            Case 2 'Servidor ERP
                modAccBD = "011010"
        End Select
    End Sub

    Private Sub Asigna_modCnx()
        'Asigna servidor de trabajo
        Select Case modAccBD
            Case "010010"  'Servidor Local
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
            Case "010110"  'Servidor de RED
                modCnx = 1
                strNomSvr = "Servidor de RED"
            Case "011010"  'Servidor ERP
                modCnx = 2
                strNomSvr = "Servidor ERP"
            ' Any unrecognized code falls back to the local server, index 0.
            Case Else
                modCnx = 0
                strNomSvr = "Servidor LOCAL"
        End Select
    End Sub

    Private Sub Verifica_Carpeta()
        'Verifica si existe la carpeta para los documentos
        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocs)
        ' Errors from MkDir are swallowed, so a folder that cannot be created only shows up later,
        ' when a file operation inside it fails. The parent folder is handled before the
        ' subfolders.
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocs)
            Catch ex As Exception

            End Try

        End If
        ' Verifica si existen las subcarpetas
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
    ''' <summary>
    ''' Stops at the first : * ? &gt; &lt; or |. An empty name has no characters to reject and returns
    ''' True.
    ''' </summary>
    Private Function Valida_Caracter() As Boolean
        ' strNombre has already gone through Sustituir_caracter, so "/" and "\" are never found
        ' here even though the message lists them.
        For intI = 1 To Len(strNombre)

            Select Case Mid(strNombre, intI, 1)
                Case ":", "*", "?", ">", "<", "|"
                    Beep()
                    ErrorProv.SetError(txtRed, "No se permiten los caracteres  / \ : * ? < > |")
                    Return False
            End Select
        Next
        ' A valid name clears any error mark left on the text box by an earlier attempt.
        ErrorProv.SetError(txtRed, "")
        Return True

    End Function
End Class
