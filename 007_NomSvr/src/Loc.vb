' Registers and removes authorized local SQL server names as marker files in a SierraDocs\Loc
' folder on the drive of the current directory. On load the form refuses to run as a second
' instance, reads the stored server through claServidor and makes sure the SierraDocs folder tree
' exists. The authorize button cleans the typed name, rejects forbidden file-name characters, and
' has claServidor check the server while modSvrSql briefly holds the typed name. Only after that
' check passes is the marker file written. The delete button removes that file, and the module
' flags modAlta and modBaja record the results.
Option Strict On
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Management
Imports System.security.cryptography
Imports system.Text
Imports System.IO
Public Class Loc

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private claServidor As New claseServidor
    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps only the drive letter and colon, so a current directory of
    ''' D:\Programas gives D:\SierraDocs. These paths are fixed when the form is created.
    ''' </summary>
    Private strPathSierraDocs As String = VB.Mid(CurDir, 1, 2) & "\SierraDocs"
    Private strPathSierraDocsLoc As String = VB.Mid(CurDir, 1, 2) & "\SierraDocs\Loc"
    Private strPathSierraDocsRed As String = VB.Mid(CurDir, 1, 2) & "\SierraDocs\Red"
    Private strPathSierraDocsErp As String = VB.Mid(CurDir, 1, 2) & "\SierraDocs\Erp"
    Private strPathSierraDocsImg As String = VB.Mid(CurDir, 1, 2) & "\SierraDocs\Imag\sierra.ico"
    Private ExisteCarpeta As Boolean
    Private bolErrorServidor As Boolean
    Private strNomSvr As String
    Private strServerAnt As String
    Private strNombre As String
    ''' <summary>
    ''' intI is a shared loop counter used by both Sustituir_caracter and Valida_Caracter, so
    ''' neither may call the other inside its loop.
    ''' </summary>
    Private intI As Integer



    Private Sub Loc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The process list includes this process itself, so a count above one means another copy
        ' with the same process name is already running.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("Este sistema ya está en ejecución...", "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        'Leer el registro del servidor
        claServidor.Leer_servidor()
        Verifica_Carpeta()
        modAlta = False
        modBaja = True
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2  'Autorizar
                ' modSvrSql is saved here because the check below needs it to hold the typed name.
                ' It is put back from strServerAnt afterwards, whether or not the check succeeds.
                strServerAnt = modSvrSql
                strNombre = txtLoc.Text.Trim
                Sustituir_caracter()
                If Valida_Caracter() = True Then
                    ' This is the raw trimmed text, which can still contain slashes, while the
                    ' marker file name uses the cleaned strNombre.
                    modSvrSql = txtLoc.Text.Trim
                    Cursor.Current = Cursors.WaitCursor
                    claServidor.Valida_servidor()
                    bolErrorServidor = claServidor.bolValidaSvr
                    ' The marker file is written only when the server check succeeded, and the server
                    ' is authorized only when the marker was written.
                    If bolErrorServidor = False Then Crear_Nombre()
                    If bolErrorServidor = False Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("Nombre del servidor LOCAL " & modSvrSql & "  " & Chr(13) & "   AUTORIZADO... ", "Conexión LOCAL autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        modAlta = True
                    Else
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("Nombre del servidor LOCAL " & modSvrSql & "  " & Chr(13) & "   NO AUTORIZADO... ", "Conexión LOCAL no autorizada...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        modAlta = False
                    End If
                    ' This runs on both the success and failure paths, so the global server name
                    ' is the same after the button as before it.
                    modSvrSql = strServerAnt
                    Cursor.Current = Cursors.Default
                End If
            Case 4  '  Borrando Servidor Autorizado
                Cursor.Current = Cursors.Default
                strNombre = txtLoc.Text.Trim
                Sustituir_caracter()
                Try
                    ChDir(strPathSierraDocsLoc)
                    ' The name is cleaned the same way as when the file was created, so SRV\SQL
                    ' typed here finds the file SRV_SQL. A missing file falls into the
                    ' FileNotFoundException branch below.
                    My.Computer.FileSystem.DeleteFile(strPathSierraDocsLoc & "\" & strNombre)
                    MessageBox.Show("Nombre del servidor LOCAL " & strNombre & "  " & Chr(13) & "BORRADO", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    modBaja = True
                Catch ex As FileNotFoundException
                    MessageBox.Show("Nombre del servidor LOCAL " & strNombre & "  " & Chr(13) & "NO EXISTE", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ' The text box is cleared whatever the outcome of the deletion.
                txtLoc.Text = ""
                Cursor.Current =  Cursors.Default
        End Select
    End Sub
    ''' <summary>
    ''' Each backslash or slash in strNombre is replaced with an underscore so the name can serve as
    ''' a single file name. For example, SRV\SQLEXPRESS becomes SRV_SQLEXPRESS.
    ''' </summary>
    Private Sub Sustituir_caracter()

        For intI = 1 To Len(strNombre)
            If Mid(strNombre, intI, 1) = "\" Or Mid(strNombre, intI, 1) = "/" Then
                ' The Mid statement overwrites one character in place, so the string length and
                ' the loop bound stay the same.
                Mid(strNombre, intI, 1) = "_"
            End If
        Next intI

    End Sub
    ''' <summary>
    ''' The file name carries the server name, and its contents are a copy of the icon. A copy
    ''' error is shown and sets bolErrorServidor, so the server is not reported as authorized.
    ''' </summary>
    Private Sub Crear_Nombre()
        Try
            ChDir(strPathSierraDocsLoc)
            FileCopy(strPathSierraDocsImg, strPathSierraDocsLoc & "\" & strNombre)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorServidor = True
        End Try
    End Sub

    ''' <summary>
    ''' This maps modCnx 0, 1 or 2 to the matching modAccBD code. Any other value leaves modAccBD
    ''' unchanged.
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
    ''' This is the reverse of Asignar_modSvrSql, and it also sets a display name. An unrecognised
    ''' code falls back to modCnx 0 and the local label, so a round trip from modCnx 1 returns 1.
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

    Private Sub Verifica_Carpeta()

        'En esta sección se verifica si existen las carpetas
        'SierraDocs y sus subcarpetas Loc, Red y Erp.
        'Si no existe(n) crea(n) dichas carpeta(s).
        'Verificando la carpeta SierraDocs
        ExisteCarpeta = IO.Directory.Exists(strPathSierraDocs)
        ' SierraDocs is created first because MkDir for the subfolders needs their parent to
        ' exist. Creation errors are swallowed, so a failure here only shows up later when files
        ' are copied or deleted.
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocs)
            Catch ex As Exception
            End Try

        End If

        'Verificando la carpeta SierraDocs\Loc
        'Verificando la carpeta SierraDocs\Loc
        ExisteCarpeta = IO.Directory.Exists(strPathSierraDocsLoc)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsLoc)
            Catch ex As Exception
            End Try

        End If
        'Verificando la carpeta SierraDocs\Red
        'Verificando la carpeta SierraDocs\Red
        ExisteCarpeta = IO.Directory.Exists(strPathSierraDocsRed)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsRed)
            Catch ex As Exception
            End Try
        End If
        'Verificando la carpeta SierraDocs\Erp
        'Verificando la carpeta SierraDocs\Erp
        ExisteCarpeta = IO.Directory.Exists(strPathSierraDocsErp)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsErp)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Function Valida_Caracter() As Boolean
        Dim str1 As String
        For intI = 1 To Len(strNombre)
            str1 = Mid(strNombre, intI, 1)
            ' Slashes are not tested because Sustituir_caracter has already replaced them before
            ' every call. An empty name skips the loop and returns True.
            If str1 = ":" OrElse str1 = "*" OrElse str1 = "?" OrElse str1 = ">" OrElse str1 = "<" OrElse str1 = "|" Then
                Beep()
                ' The first forbidden character stops the scan and leaves this error on the text
                ' box until a later call passes and clears it.
                ErrorProv.SetError(txtLoc, "No se permiten los caracteres  / \ : * ? < > |")
                Return False
            End If
        Next
        ErrorProv.SetError(txtLoc, "")
        Return True
    End Function
End Class
