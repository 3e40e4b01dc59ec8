' Starts a server-selection window. On load it allows only one running copy and reads a server
' name from SqlServer.txt. It then runs the installer helpers, checks ss.dat and the stored date,
' reads two encrypted license files, and fills three combo boxes from the files in the Loc, Red
' and Erp folders. Module-level values carry state between the license readers, the radio buttons
' and the combos: modAccBD becomes modCnx, modSvrSql is shown in the matching combo, and modAccBD2
' decides which radio buttons are enabled. The toolbar's authorize button copies the chosen combo
' text back into modSvrSql and modAccBD, then saves it only when validation reports no error.
Option Explicit On
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Security.AccessControl


Public Class Form1

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    '------<Variables a Nivel Módulo>---------------------------------------
    Private strFue As String
    ''' <summary>
    ''' Holds the validation result copied from claServidor after the authorize button; True means
    ''' the chosen name was rejected and nothing is saved.
    ''' </summary>
    Private BolErrorServidor As Boolean
    Private strRegistro As String
    Private strNomSvr As String
    Dim strRegSvr As New RegistroServidor

    '-----------------------------------------------------------------------
    Dim claServidor As New claseServidor

    '<Seguridad de licencia>
    Dim claCalcLicPc As New claseCalcularLicPc
    Dim dblLic As Double
    Dim strMac As String
    Dim strLic As String
    '</Seguridad de licencia>

    '<Proveedor de Datos>
    Dim intI As Integer
    Dim intJ As Integer
    Dim intK As Integer
    ''' <summary>
    ''' Every path here uses the drive of the working directory at construction time, e.g. "C:"
    ''' gives "C:\SierraDocs". A UNC working directory yields "\\" as the prefix.
    ''' </summary>
    Dim strPathJalsanixDocs As String = Mid(CurDir(), 1, 2) + "\SierraDocs"
    ''' <summary>
    ''' These three subfolders are scanned by the Cargar_Cmb* methods; each file found there becomes
    ''' one entry in the matching combo box.
    ''' </summary>
    Dim strPathJalsanixDocsLoc As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Loc"
    Dim strPathJalsanixDocsRed As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Red"
    Dim strPathJalsanixDocsErp As String = Mid(CurDir(), 1, 2) + "\SierraDocs\Erp"
    Dim ExisteCarpeta As Boolean
    Dim strNombre As String
    Dim intIndx As Integer
    '</Proveedor de Datos>

    '<Leer servidor autorizado>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) + "\SierraDocs"
    '</Leer servidor autorizado>

    '<Instalar SSpsw>
    Dim strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Dim claInstSS As New claseInstalarSS
    '</Instalar SSpsw>

    '<Servicio JalsanixServer>
    Dim claInstServSie As New claseInstServSierra
    '</Servicio JalsanixServer>

    '<Seguridad de Licencias>
    Dim strPathSsDat As String
    Dim strSqlServer As String
    ''' <summary>
    ''' Shared between the two license readers: Leer_LicenciaTemporal fills it, and
    ''' Leer_Licencia_SSkey uses it to build the second license file name.
    ''' </summary>
    Dim strClaveLicencia As String
    Dim strLicencia As String
    Dim strAutorizaciones As String
    Dim claLeerLicmacAdr As New claseLeerLicMacAdr
    Dim FuncCls As New EncDecMD5
    '</Seguridad de Licencias>

    '----- Para leer el folder de Program Files
    Dim strLinea As String
    Dim strPF As String
    ''' <summary>
    ''' One reader field is reused by both license readers, so each must close it before the next
    ''' one opens a new reader.
    ''' </summary>
    Dim objStreamReader As StreamReader
    Dim objDesencriptado As Object
    Dim objStreamWriter As StreamWriter
    Dim objEncriptado As Object
    '----- Para leer el folder de Program Files

    '-----------------------------------------------------------------------
    '<Main de la Aplicación>
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the default instance of this form, so Form1_Load below is the real start-up
        ' sequence.
        Application.Run(My.Forms.Form1)
    End Sub
    '</Main de la Aplicación>

    '<Llenar el formulario Form1 con sus valores>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When sierra.txt exists the single-instance check is skipped. The count includes this
        ' process, so more than 1 means another copy is running.
        If Not File.Exists(strPathJalsanixDocs + "\sierra.txt") Then
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", _
                        "Servidor Autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        '------------------------ Para obtener el folder de Program Files .X86
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        ' A process running under WOW64 sees "x86" here, so the "programfiles" branch covers that
        ' case too.
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        '------------------------ Para obtener el folder de Program Files .X86

        claInstServSie.Instalar_ServicioSierra()

        ' Only the first line of SqlServer.txt is used, trimmed. A read error leaves an empty
        ' name, while a missing file uses the built-in default host; either way mPathUrl is then
        ' built from the result.
        strSqlServer = Mid(CurDir(), 1, 2) + "\SierraDocs\SqlServer.txt"
        If File.Exists(strSqlServer) Then
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            mSvr = "dbhost.example"
        End If
        mPathUrl = "http://" + mSvr
        claInstSS.Instalar_PswSS()
        strPathSsDat = strPF + strDirUti + "ss.dat"
        ' ss.dat is looked up under the Program Files folder chosen above plus the utilities
        ' subfolder; if it is missing, start-up stops before any license is read.
        If Not File.Exists(strPathSsDat) Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" + Chr(13) + _
                    "Comuniquese a Jalsanix...", "No autorizado", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Obtener Licencia jalsanix
        If mPswUsr = "" Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" + Chr(13) + _
                    "Comuniquese a Jalsanix...", "No autorizado", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        '<Validar fecha de computadora>
        Dim dtmFecha As Date
        ' If mFecVal cannot be converted to a Date, today's date is used instead, so the check
        ' below then passes.
        Try
            dtmFecha = mFecVal
        Catch ex As Exception
            dtmFecha = Today.Date
        End Try
        ' A clock set earlier than the stored date closes the form; equal or later dates continue.
        If Today.Date < dtmFecha Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." + Chr(13) + _
                    "Comuniquese a Jalsanix...", "No autorizado", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        '</Validar fecha de computadora>

        claServidor.Leer_servidor()

        '<Seguridad de Licencias>
        Leer_LicenciaTemporal()
        Leer_Licencia_SSkey()
        '</Seguridad de Licencias>

        Asigna_modCnx()
        Exhibe_modSvrSql()
        Autorizar_Cnx()

        '<Seguridad de Licencias>
        claLeerLicmacAdr.Leer_LicenciaMac()
        '</Seguridad de Licencias>

        '<Proveedor de Datos>
        sbaPrincipal.Panels(1).Text = mLicPc

        'Verificar existencia de carpeta JalsanixDocs
        Verifica_Carpeta()

        'Proceso para el Combo de Locales
        Cargar_CmbLoc()

        'Proceso para cargar el Combo de Redes
        Cargar_CmbRed()

        'Proceso para cargar el Combo de Erp
        Cargar_CmbErp()
        '</Proveedor de Datos>


    End Sub
    '</Llenar el formulario Form1 con sus valores>

    '<Asignar valor de ventana y mensajes>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Only toolbar buttons at index 2 (info dialog) and 4 (authorize server) do anything;
        ' clicks on other buttons are ignored.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2
                Dim frmInfo As New Info
                frmInfo.ShowDialog()

            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' The name typed in the active combo is copied into modSvrSql before validation,
                ' so claServidor validates and saves that text rather than the earlier value.
                Asignar_modSvrSql()
                claServidor.Valida_servidor()
                BolErrorServidor = claServidor.bolValidaSvr
                If Not BolErrorServidor Then
                    claServidor.Grabar_servidor()
                    Exhibe_modSvrSql()
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor " + modSvrSql + "  " + Chr(13) + "   AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor " + modSvrSql + "  " + Chr(13) + "   NO AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Cursor.Current = Cursors.Default
        End Select
    End Sub
    '</Asignar valor de ventana y mensajes>

    '<Proveedor de Datos>

    Private Sub cmLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmLoc.Click
        ' After the editing dialog closes, the combo is emptied and reloaded from disk so it shows
        ' files that were added or removed there.
        Dim frmLoc As New Loc
        frmLoc.ShowDialog()
        Borrar_CmbLoc()
        Cargar_CmbLoc()
    End Sub

    Private Sub cmRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRed.Click
        Dim frmRed As New Red
        frmRed.ShowDialog()
        Borrar_CmbRed()
        Cargar_CmbRed()

    End Sub

    Private Sub cmErp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmErp.Click
        Dim frmErp As New Erp
        frmErp.ShowDialog()
        Borrar_CmbErp()
        Cargar_CmbErp()
    End Sub

    Private Sub Asigna_modCnx()
        ' Maps the stored six-character access code to modCnx 0, 1 or 2 and a caption; any code
        ' not listed falls back to local (0).
        Select Case modAccBD
            Case "010010" : modCnx = 0 : strNomSvr = "Servidor LOCAL"
            Case "010110" : modCnx = 1 : strNomSvr = "Servidor de RED"
            Case "011010" : modCnx = 2 : strNomSvr = "Servidor INTERNET"
            Case Else : modCnx = 0 : strNomSvr = "Servidor LOCAL"
        End Select
    End Sub

    Private Sub Autorizar_Cnx()
        ' Enables the radio buttons cumulatively from the licensed code: each code adds one more
        ' option, radLoc is enabled in every case, and unknown or empty codes allow local only.
        Dim Autorizar As String = modAccBD2
        Select Case Autorizar

            Case "010010" : radLoc.Enabled = True : radRed.Enabled = False : radErp.Enabled = False
            Case "010110" : radLoc.Enabled = True : radRed.Enabled = True : radErp.Enabled = False
            Case "011010" : radLoc.Enabled = True : radRed.Enabled = True : radErp.Enabled = True
            Case Else : radLoc.Enabled = True : radRed.Enabled = False : radErp.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised both when a radio button is checked and when it is unchecked, so
    ''' this runs whenever the selection moves to or from radLoc.
    ''' </summary>
    Private Sub radLoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoc.CheckedChanged
        Limpiar_Combos()
        cmbLoc.Enabled = True
        cmbRed.Enabled = False
        cmbErp.Enabled = False
        modCnx = 0
        modNomSvr = "Local"
        strNomSvr = "Servidor LOCAL"
        cmbLoc.Focus()

    End Sub

    Private Sub radRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRed.CheckedChanged
        Limpiar_Combos()
        cmbLoc.Enabled = False
        cmbRed.Enabled = True
        cmbErp.Enabled = False
        modCnx = 1
        modNomSvr = "Red"
        strNomSvr = "Servidor de RED"
        cmbRed.Focus()
    End Sub

    Private Sub radErp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radErp.CheckedChanged
        Limpiar_Combos()
        cmbLoc.Enabled = False
        cmbRed.Enabled = False
        cmbErp.Enabled = True
        modCnx = 2
        modNomSvr = "Internet"
        strNomSvr = "Servidor INTERNET"
        cmbErp.Focus()
    End Sub

    ''' <summary>
    ''' Clears the text in all three combos when the connection type changes; the list items stay in
    ''' place.
    ''' </summary>
    Private Sub Limpiar_Combos()
        cmbLoc.Text = Nothing
        cmbRed.Text = Nothing
        cmbErp.Text = Nothing
    End Sub

    ''' <summary>
    ''' Shows modSvrSql only in the combo that matches modCnx and enables only that combo; a modCnx
    ''' outside 0 to 2 leaves the form unchanged.
    ''' </summary>
    Private Sub Exhibe_modSvrSql()
        Select Case modCnx
            Case 0
                cmbLoc.Text = modSvrSql
                cmbRed.Text = ""
                cmbErp.Text = ""
                cmbLoc.Enabled = True
                cmbRed.Enabled = False
                cmbErp.Enabled = False
                radLoc.Checked = True
                radLoc.Focus()
            Case 1
                cmbLoc.Text = ""
                cmbRed.Text = modSvrSql
                cmbErp.Text = ""
                cmbLoc.Enabled = False
                cmbRed.Enabled = True
                cmbErp.Enabled = False
                radRed.Checked = True
                cmbRed.Focus()
            Case 2
                cmbLoc.Text = ""
                cmbRed.Text = ""
                cmbErp.Text = modSvrSql
                cmbLoc.Enabled = False
                cmbRed.Enabled = False
                cmbErp.Enabled = True
                radErp.Checked = True
                cmbErp.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Reverse of Asigna_modCnx: it takes the trimmed text of the active combo and writes the
    ''' matching access code, e.g. modCnx 1 gives modAccBD "010110".
    ''' </summary>
    Private Sub Asignar_modSvrSql()
        Select Case modCnx
            Case 0 : modSvrSql = cmbLoc.Text.Trim : modAccBD = "010010" : modNomSvr = "Local"
            Case 1 : modSvrSql = cmbRed.Text.Trim : modAccBD = "010110" : modNomSvr = "Red"
            Case 2 : modSvrSql = cmbErp.Text.Trim : modAccBD = "011010" : modNomSvr = "Internet"
        End Select
    End Sub

    Private Sub Cargar_CmbLoc()

        'Obtener nombre de directorio
        Try
            ' Dir with a pattern starts a new listing of normal files; each later Dir() call with
            ' no arguments returns the next name, and an empty string marks the end.
            strNombre = Dir(strPathJalsanixDocsLoc + "\*.*", FileAttribute.Normal)
            ' Names are stored with "_" in place of "\", so a file named SRV_INST is listed as
            ' SRV\INST and can match a server name that contains a backslash.
            Sustituir_caracter()
            intIndx = 0
            ' intIndx counts items in the order they are added, so it equals the item's index when
            ' a name matches modSvrSql and is selected.
            If Len(strNombre) Then
                cmbLoc.Items.Add(strNombre)
                If modSvrSql = strNombre Then
                    cmbLoc.SelectedIndex = intIndx
                    cmbLoc.Text = cmbLoc.SelectedItem
                End If
                Do
                    strNombre = Dir()
                    Sustituir_caracter()
                    intIndx = intIndx + 1
                    If strNombre = "" Then
                        Exit Do
                    Else
                        cmbLoc.Items.Add(strNombre)
                        If modSvrSql = strNombre Then
                            cmbLoc.SelectedIndex = intIndx
                            cmbLoc.Text = cmbLoc.SelectedItem
                        End If
                    End If
                Loop Until strNombre = ""

            End If

        Catch ex As Exception
        End Try
        ' After a normal end of the loop strNombre is empty, so this removes an empty entry if one
        ' was added.
        cmbLoc.Items.Remove(strNombre)
    End Sub

    Private Sub Sustituir_caracter()
        ' Uses the shared fields intI and strNombre and replaces characters in place with the Mid
        ' statement, so the length of the name does not change.
        For intI = 1 To Len(strNombre)
            If Mid(strNombre, intI, 1) = "_" Then
                Mid(strNombre, intI, 1) = "\"
            End If
        Next intI
    End Sub

    Private Sub Borrar_CmbLoc()
        Try
            ' An empty list throws here and the method returns at once.
            cmbLoc.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = cmbLoc.SelectedItem
        ' Removes the selected item and moves the selection forward until the selected item is
        ' empty or setting the index throws.
        Do While cmbLoc.SelectedItem <> ""
            Try
                cmbLoc.Items.Remove(strNombre)
                cmbLoc.SelectedIndex = cmbLoc.SelectedIndex + 1
                strNombre = cmbLoc.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop
    End Sub

    Private Sub Cargar_CmbRed()

        'Obtener nombre de directorio
        Try
            ' Same listing as Cargar_CmbLoc, applied to the Red folder, with the same "_" to "\"
            ' substitution.
            strNombre = Dir(strPathJalsanixDocsRed + "\*.*", FileAttribute.Normal)
            Sustituir_caracter()
            intIndx = 0
            If Len(strNombre) Then
                cmbRed.Items.Add(strNombre)
                If modSvrSql = strNombre Then
                    cmbRed.SelectedIndex = intIndx
                    cmbRed.Text = cmbRed.SelectedItem
                End If
                Do
                    strNombre = Dir()
                    Sustituir_caracter()
                    intIndx = intIndx + 1
                    If strNombre = "" Then
                        Exit Do
                    Else
                        cmbRed.Items.Add(strNombre)
                        If modSvrSql = strNombre Then
                            cmbRed.SelectedIndex = intIndx
                            cmbRed.Text = cmbRed.SelectedItem
                        End If
                    End If
                Loop Until strNombre = ""

            End If

        Catch ex As Exception
        End Try
        cmbRed.Items.Remove(strNombre)
    End Sub

    Private Sub Borrar_CmbRed()
        Try
            cmbRed.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = cmbRed.SelectedItem
        Do While cmbRed.SelectedItem <> ""
            Try
                cmbRed.Items.Remove(strNombre)
                cmbRed.SelectedIndex = cmbRed.SelectedIndex + 1
                strNombre = cmbRed.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop
    End Sub

    Private Sub Cargar_CmbErp()

        'Obtener nombre de directorio
        Try
            ' Unlike the other two lists, Erp file names are added exactly as found, with no "_"
            ' to "\" substitution and no removal of an empty entry afterwards.
            strNombre = Dir(strPathJalsanixDocsErp + "\*.*", FileAttribute.Normal)
            intIndx = 0
            If Len(strNombre) Then
                cmbErp.Items.Add(strNombre)
                If modSvrSql = strNombre Then
                    cmbErp.SelectedIndex = intIndx
                    cmbErp.Text = cmbErp.SelectedItem
                End If
                Do
                    strNombre = Dir()
                    intIndx = intIndx + 1
                    If strNombre = "" Then
                        Exit Do
                    Else
                        cmbErp.Items.Add(strNombre)
                        If modSvrSql = strNombre Then
                            cmbErp.SelectedIndex = intIndx
                            cmbErp.Text = cmbErp.SelectedItem
                        End If
                    End If
                Loop Until strNombre = ""

            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Borrar_CmbErp()
        Try
            ' Same clearing steps as Borrar_CmbLoc, applied to the Erp combo.
            cmbErp.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = cmbErp.SelectedItem
        Do While cmbErp.SelectedItem <> ""
            Try
                cmbErp.Items.Remove(strNombre)
                cmbErp.SelectedIndex = cmbErp.SelectedIndex + 1
                strNombre = cmbErp.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop

    End Sub

    Private Sub Verifica_Carpeta()

        ' The parent folder is created first because MkDir for the Loc, Red and Erp subfolders
        ' needs it. Any failure is ignored and leads to empty combos.
        ExisteCarpeta = Directory.Exists(strPathJalsanixDocs)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathJalsanixDocs)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathJalsanixDocsLoc)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathJalsanixDocsLoc)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathJalsanixDocsRed)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathJalsanixDocsRed)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathJalsanixDocsErp)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathJalsanixDocsErp)
            Catch ex As Exception
            End Try
        End If

    End Sub

    '</Proveedor de Datos>

    Private Sub Leer_LicenciaTemporal()
        ' Reads a fixed-position record from the first line after decryption: columns 1 to 6 hold
        ' the key, 7 to 86 the company name and 87 to 94 the code. For example, a key field of
        ' "AB12  " becomes "AB12".
        strLicencia = Mid(CurDir(), 1, 2) + "\WinLic\SS000000.key"
        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()
            'Desencriptar los datos
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            strClaveLicencia = Mid(strLinea, 1, 6).Trim
            modClaveLicencia = strClaveLicencia
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modCodigo = Mid(strLinea, 87, 8).Trim
            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
            MessageBox.Show(ex.Message.ToString + Chr(13) + "Licencia temporal.", _
                    "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Leer_Licencia_SSkey()

        ' The file name uses the strClaveLicencia set by Leer_LicenciaTemporal, e.g. key "AB12"
        ' gives modPathLics\SSAB12.key.
        strLicencia = modPathLics + "\SS" + strClaveLicencia + ".key"
        strClaveLicencia = modClaveLicencia

        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()
            'Desencriptar los datos
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' Fields are cut from fixed positions in the decrypted line. Mid returns an empty
            ' string when the start is past the end of the line, so a short line leaves these
            ' values empty; modAccBD2 then falls to the local-only case in Autorizar_Cnx.
            strAutorizaciones = Mid(strLinea, 103, 50).Trim
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
            modCnr = Mid(strLinea, 707, 3).Trim
            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim
            modAccBD2 = Mid(strLinea, 810, 6).Trim

            objStreamReader.Close()
        Catch ex As Exception
            ' Unlike the temporary reader, this handler does not close the reader, and start-up
            ' continues with whatever values were set before the error.
            MessageBox.Show(ex.Message.ToString, _
                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
