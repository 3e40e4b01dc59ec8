' Startup form that picks the SQL Server the application connects to and the license it runs
' under. On load it runs startup checks and builds the connection string. It then reads the
' temporary license file and the matching SS key file, and fills three server combos from the file
' names in the Loc, Red and Erp folders plus a license combo from the license folder. Choosing a
' license reads its access code, copies its key file into the temporary slot and rewrites
' LicSvr.key; the toolbar save button validates and stores the chosen server and closes the form.
' State is shared through module variables such as modSvrSql, modCnx, modAccBD, modAccBD2 and
' modPswSql, and every key file is one encrypted fixed-width line whose fields are read as Mid
' slices at fixed positions.
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management 'libreria para el numero de key

Public Class Form1

    'Secccion de Variables
    Dim cnnBDSeg As New SqlConnection(modstrCnnBDSEG)
    ''' <summary>
    ''' Used only by Leer_Licencia, which sets its connection string on every call and closes and
    ''' disposes it in the Finally block.
    ''' </summary>
    Dim cnnBDLic As New SqlConnection
    Dim strDatos As String 'cadena de variable as
    Dim cmdDatos As New SqlCommand
    Dim intCRI As Integer  'codigo de error
    Dim bolExiste As Boolean
    Dim strFue As String
    Dim strDes As String
    Dim dapLic As New SqlDataAdapter
    Dim dasLic As New DataSet
    Dim cmdLic As New SqlCommand
    Dim strLic As String
    Dim davLic As New DataView
    Dim darLic As SqlDataReader
    Dim strRegPrm As RegistroParametro
    ''' <summary>
    ''' VBFixedString fixes the field lengths for VB file I/O records: Licencia is 3 characters and
    ''' Servidor is 60.
    ''' </summary>
    Public Structure Parametro
        <VBFixedString(3)> Public Licencia As String
        <VBFixedString(60)> Public Servidor As String
    End Structure
    Dim RegLicSS As New RegistroLicencia
    Dim BolErrorServidor As Boolean
    Dim bolError As Boolean
    Dim strRegistro As String
    Dim strNomSvr As String
    Dim frmMsgConecSql As frmMsgConecSql = New frmMsgConecSql
    Dim strRegSvr As New RegistroServidor
    Dim claServidor As New claseServidor
    Dim claCalcLicPc As New claseCalcularLicPc
    Dim claLicPc As New claseLicPc
    Dim dblLic As Double
    Dim strMac As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim intK As Integer
    ''' <summary>
    ''' Relative file name; Leer_SvrLoc and Grabar_SvrLoc first ChDir into strPathWinLic, so it
    ''' resolves inside that folder.
    ''' </summary>
    Dim strSvrLoc As String = "SvrLoc"
    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps the drive of the current directory when the form is built, e.g.
    ''' CurDir "D:\app" gives "D:", so this path is "D:\SierraDocs".
    ''' </summary>
    Dim strPathSierraDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    Dim strPathSierraDocsLoc As String = Mid(CurDir, 1, 2) & "\SierraDocs\Loc"
    Dim strPathSierraDocsRed As String = Mid(CurDir, 1, 2) & "\SierraDocs\Red"
    Dim strPathSierraDocsErp As String = Mid(CurDir, 1, 2) & "\SierraDocs\Erp"
    ''' <summary>
    ''' Ends with a backslash because ChDir uses it as a folder; the two key paths below are built
    ''' the same way with file names appended.
    ''' </summary>
    Dim strPathWinLic As String = Mid(CurDir, 1, 2) & "\WinLic\"
    Dim strPathLicPc As String = Mid(CurDir, 1, 2) & "\WinLic\LicPc.key"
    Dim strPathLicSvr As String = Mid(CurDir, 1, 2) & "\WinLic\LicSvr.key"
    Dim ExisteCarpeta As Boolean
    Dim strNombre As String
    Dim strKey As String
    Dim strSqlServer As String
    Dim intIndx As Integer
    Dim intRegLic As Integer
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim strLicX As String
    Dim strNomX As String
    Dim svrSegSql As String = ""
    Dim RegPrm As Parametro
    Dim strRegLic As String
    Dim strNomSvrLoc As String
    Dim strLicenciaSS As String
    Dim strDir As String
    Dim strNomEmp As String
    Dim strLicencia As String
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    ''' <summary>
    ''' Appended to the Program Files folder chosen in Form1_Load (strPF) to locate ss.dat.
    ''' </summary>
    Dim strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Dim claInstSS As New claseInstalarSS
    Dim claInstServSie As New claseInstServSierra
    Dim strPathSsDat As String
    Dim strClaveLicencia As String
    Dim strAutorizaciones As String
    Dim stNomFis As String
    Dim strNomCom As String
    Dim strCveLic As String
    ''' <summary>
    ''' Every key file in this form holds one line that goes through DecryptPassword when read and
    ''' EncryptPassword when written.
    ''' </summary>
    Dim FuncCls As New EncDecMD5
    Dim claLeerLicmacAdr As New claseLeerLicMacAdr
    Dim strLinea As String
    Dim strPF As String
    Dim objStreamReader As StreamReader
    Dim objDesencriptado
    Dim objStreamWriter As StreamWriter
    Dim objEncriptado
    'FIN de Seccion de Variables

    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the My.Forms default instance of Form1, so Form1_Load fires as the first step of
        ' the program.
        System.Windows.Forms.Application.Run(My.Forms.Form1)
    End Sub

    'Procedimiento FORM LOAD
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Evita multiples instancias
        If Not System.IO.File.Exists(strPathSierraDocs & "\sierra.txt") Then
            If (Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1) Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Definir conexión", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ' On AMD64 the x86 Program Files folder is used, otherwise the plain one; strPF is later
        ' joined with strDirUti to find ss.dat.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        claInstServSie.Instalar_ServicioSierra()

        'Leer SqlServer.txt
        strSqlServer = Mid(CurDir, 1, 2) & "\SierraDocs\SqlServer.txt"
        ' The first line of SqlServer.txt, trimmed, becomes mSvr; a read error leaves it empty,
        ' and a missing file falls back to the built-in host name.
        If System.IO.File.Exists(strSqlServer) Then
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            mSvr = "cnxhost.example"
        End If
        mPathUrl = "http://" & mSvr

        'Instalar ss.dat
        claInstSS.Instalar_PswSS()

        'Validar existencia de archivo ss.dat
        strPathSsDat = strPF & strDirUti & "ss.dat"
        ' Startup stops and the form closes if ss.dat is missing under strPF & strDirUti.
        If Not System.IO.File.Exists(strPathSsDat) Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & _
                        "Comuniquese a Montaluz...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Validar existencia de clave en el archivo ss.dat
        If mPswUsr = "" Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & _
                    "Comuniquese a Montaluz...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Validar la fecha del sistema con fecha de valides del programa
        Dim dat1 As Date
        ' An unparsable mFecVal falls back to today, so the check below passes; otherwise the run
        ' stops when the computer's date is earlier than mFecVal.
        Try
            dat1 = CDate(mFecVal)
        Catch ex As Exception
            dat1 = Today.Date
        End Try
        If Today.Date < dat1 Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & _
                    "Comuniquese a Montaluz...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Cargar la cadena de conexion a la base de datos
        modstrBDSEG = "BDSeg"
        modPswSql = "<SQL_PASSWORD>"
        ' Define_conexion, called next, rebuilds modstrCnnBDSEG from modSvrSql, so this version
        ' only keeps the catalog and password assignments above in effect.
        modstrCnnBDSEG = "Data Source=" & strNomSvrLoc & ";User ID=sa;Password=" & modPswSql & _
                ";Initial Catalog=" & modstrBDSEG

        ' Must run before Exhibe_modSvrSql and Autorizar_Cnx, because it sets modCnx, modSvrSql
        ' and modNomSvr, which those calls and the status bar lines read.
        Define_conexion()

        'Exhibe en los combos los parametros actuales
        Exhibe_modSvrSql()

        'Exhibe el servidor en el StatusBar
        sbaPrincipal.Panels(1).Text = modSvrSql

        'Define los iconos habilitados
        Autorizar_Cnx()

        'Exhibe el tipo de servidor en el StatusBar
        sbaPrincipal.Panels(0).Text = modNomSvr

        'Exhibe en el status bar la empresa actual
        Leer_LicenciaTemporal()

        'llena Modulo con claves de licencia
        Leer_Licencia_SSkey()

        'Exhibe la licencia de acceso
        claLeerLicmacAdr.Leer_LicenciaMac()
        ' Panel 2 was just written with mMac by Define_conexion; this overwrites it with mLicPc.
        sbaPrincipal.Panels(2).Text = mLicPc

        'Verificar y crear el directorio C:\SierraDocs
        Verifica_Carpeta()

        'Cargar todos los servbidores locales en el combo
        Cargar_CmbLoc()

        'Cargar todos los servbidores de red en el combo
        Cargar_CmbRed()

        'Cargar todos los servbidores de Erp en el combo
        Cargar_CmbErp()

        'setear licencia
        Try
            'recupera licencia
            intRegLic = CInt(strRegLic)
        Catch ex As Exception
            intRegLic = 0
        End Try

        'Carga licencias en el combo 
        Proceso_CargarLicencias()

        'setear licencia (with no licence the list stays empty, as in Proceso_CargarLicencias)
        Try
            ' Setting SelectedIndex raises cmbLic_SelectedIndexChanged again when the index
            ' changes; an index beyond the loaded licenses throws, and the empty Catch leaves the
            ' selection made by Proceso_CargarLicencias.
            cmbLic.SelectedIndex = intRegLic
        Catch ex As Exception
        End Try

        cmbLic.Focus()

    End Sub
    'FIN de Procedimiento FORM LOAD

    '************************ Procedimiento Toolbar1 **************************
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                Handles tbaPrincipal.ButtonClick

        ' Only buttons at positions 2 and 4 do anything; clicks on any other button fall through
        ' the Select.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            Case 2  'info
                Dim frm As Info = New Info
                frm.ShowDialog()

            Case 4  'grabar
                Cursor.Current = Cursors.WaitCursor

                ' Copies the text of the enabled combo into modSvrSql and sets modAccBD and
                ' modNomSvr for modCnx before validation, so the check and the save both see the
                ' user's choice.
                Asignar_modSvrSql() 'Asigna el servidor para grabar

                'Valida que por lo menos exista un servidor
                claServidor.Valida_servidor()
                ' bolValidaSvr False means the server passed, so the save branch runs only in that
                ' case.
                BolErrorServidor = claServidor.bolValidaSvr

                If BolErrorServidor = False Then
                    'Proceso para grabar cambio de servidor
                    claServidor.Grabar_servidor()

                    'Exhibir los servidores grabado en los combos
                    Exhibe_modSvrSql()

                    Cursor.Current = Cursors.Default

                    ' The message shows the selected license text and modSvrSql, and then the form
                    ' closes.
                    MessageBox.Show("Licencia : " & Me.cmbLic.SelectedItem.trim & Chr(13) & _
                                    "Servidor: " & modSvrSql & "  " & Chr(13) & _
                                    "AUTORIZADO... " _
                                    , Me.strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Me.Close()

                Else
                    Cursor.Current = Cursors.Default

                    MessageBox.Show("Licencia :" & Me.cmbLic.SelectedItem.trim & Chr(13) & _
                                    "Servidor: " & modSvrSql & "  " & Chr(13) & _
                                    "NO AUTORIZADO... " _
                                    , Me.strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Cursor.Current = Cursors.Default

        End Select
    End Sub
    '*********************FIN de Procedimiento Toolbar1 *********************

    Private Sub Ejecutar_NumKey()

        ' Queries WMI for every network adapter configuration; only adapters with IPEnabled set
        ' take part.
        Dim query As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim results As ManagementObjectCollection = query.GetInstances
        Dim mo As ManagementObject

        For Each mo In results
            ' Only the first IP-enabled adapter is used, because Exit For follows once its license
            ' file is written.
            If mo("IPEnabled") = True Then
                strMac = mo.Item("MacAddress").ToString

                Calcular_Licencia()          'procedimeinto que regresa dblLic

                ' Keeps the last six digits of the decimal license number, e.g. 112394521950 gives
                ' "521950".
                strLicencia = Microsoft.VisualBasic.Right(dblLic.ToString, 6)

                ' The check is on LicPc.key itself; MkDir on the drive-root WinLic folder throws
                ' if the folder already exists, which the empty Catch swallows.
                If Len(Dir(strPathLicPc, FileAttribute.Normal)) = 0 Then
                    Try
                        MkDir("\WinLic")
                    Catch ex As Exception
                    End Try
                End If

                Crear_LicPc()   'procedimiento para crear el archivo LicPc.key

                Exit For

            End If

        Next

    End Sub
    Private Sub cmLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmLoc.Click

        Dim frm As Loc = New Loc
        ' The dialog is modal; after it closes the combo is emptied and re-read from the folder,
        ' so it shows the folder's current files.
        frm.ShowDialog()

        'borrar el combo antes de recargarlo
        Borrar_CmbLoc()

        'Cargar o Recargar todos los servbidores locales en el combo
        Cargar_CmbLoc()

    End Sub

    Private Sub cmRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmRed.Click

        Dim frm As Red = New Red
        frm.ShowDialog()

        'borrar el combo antes de recargarlo
        Borrar_cmbRed()

        'Cargar o Recargar todos los servbidores de red en el combo
        Cargar_CmbRed()

    End Sub

    Private Sub cmErp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmErp.Click

        Dim frm As Erp = New Erp
        frm.ShowDialog()

        'borrar el combo antes de recargarlo
        Borrar_cmbErp()

        'Cargar o Recargar todos los servbidores de Erp en el combo
        Cargar_CmbErp()

    End Sub

    Private Sub Proceso_CargarLicencias()

        Try

            ' Dir returns the first name matching SS*.key in the license folder; Mid(name, 3, 6)
            ' keeps the six characters after "SS", e.g. "SS000123.key" gives "000123".
            strLicenciaSS = modPathLics & "\SS*.key"
            strDir = Mid(Dir(strLicenciaSS, FileAttribute.Normal), 3, 6)

            If Len(strDir) <> 0 Then
                ' Each entry is the key, the company name read from the file by Leer_Lic, and the
                ' name found in SegLicencias by Leer_Licencia, e.g. "000123  Empresa  -  Nombre".
                Leer_Lic() : Leer_Licencia() : Me.cmbLic.Items.Add(strDir & "  " & strNomEmp & "  -  " & strNomCom)

                Do
                    ' Dir() with no pattern continues the enumeration started above, so nothing
                    ' called inside this loop may call Dir with a pattern; an empty result ends
                    ' the list.
                    strDir = Mid(Dir(), 3, 6)
                    If strDir = "" Then Exit Do
                    Leer_Lic() : Leer_Licencia() : Me.cmbLic.Items.Add(strDir & "  " & strNomEmp & "  -  " & strNomCom)
                Loop Until strDir = ""
            End If

            ' Selecting index 0 raises cmbLic_SelectedIndexChanged, which applies the first
            ' license; with no entries it throws and the Catch leaves the combo empty.
            cmbLic.SelectedIndex = 0
            Me.cmbLic.Text = cmbLic.SelectedItem

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Leer_Lic()

        ' bolError stays True unless the file is read and decrypted without error.
        bolError = True

        strKey = "SS" & strDir & ".key"

        strCveLic = strDir

        'Abrir key
        strFue = modPathLics & "\" & strKey

        'OPEN ARCHIVO para LECTURA
        Try
            'abrir para lectura
            objStreamReader = New StreamReader(strFue)

            'leer linea
            strLinea = objStreamReader.ReadLine()

            'desencriptar
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' Characters 7 to 86 of the decrypted line hold the company name; the first six hold
            ' the license key.
            strNomEmp = Mid(strLinea, 7, 80).Trim

            'cerrar archivo
            objStreamReader.Close()

            bolError = False

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & "LicPc.key.  Ejecute Licencia Pc en Servidor" & Chr(13) & "GenKey", _
            "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        End Try

    End Sub
    Private Sub Leer_Licencia()

        Try

            ' Both outputs are reset first, so a missing row or a failed query leaves bolExiste
            ' False and strNomCom empty.
            bolExiste = False
            strNomCom = ""

            'apertura de conexión
            cnnBDLic.ConnectionString = modstrCnnBDSEG
            cnnBDLic.Open()

            'Selecciona la licencia a modificar
            strLic = "SELECT * FROM SegLicencias WHERE SegLicencias_ClaveLicencia = @ClaveLicencia"
            cmdLic = New SqlCommand(strLic, cnnBDLic)
            ' An empty key is passed as DBNull, and in SQL a comparison with NULL using "="
            ' matches no row.
            If strDir.Trim = "" Then
                cmdLic.Parameters.AddWithValue("@ClaveLicencia", DBNull.Value)
            Else
                cmdLic.Parameters.AddWithValue("@ClaveLicencia", strDir.Trim)
            End If
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDLic)

            darLic = cmdLic.ExecuteReader()

            If darLic.HasRows Then
                If darLic.Read = True Then
                    Try
                        ' Reads the fourth column (ordinal 3) of the first matching row; a NULL or
                        ' non-string value falls back to an empty name.
                        strNomCom = darLic.GetString(3).Trim
                    Catch ex As Exception
                        strNomCom = ""
                    End Try
                    bolExiste = True  'Codigo encontrado
                End If
            End If

        Catch ex As Exception
        Finally

            ' Cleanup runs on success and failure alike, so each call opens and closes its own
            ' connection.
            cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDLic.Close()
            cnnBDLic.Dispose()

        End Try

    End Sub

    '---------------- navegador servidores -------------------
    Private Sub Asigna_modCnx()

        ' Maps the access code to a connection type: "010010" is local (0), "010110" network (1)
        ' and "011010" internet (2); any other code is treated as local. Asignar_modSvrSql
        ' performs the reverse mapping.
        Select Case modAccBD

            Case "010010"
                modCnx = 0
                strNomSvr = "Servidor LOCAL"

            Case "010110"
                modCnx = 1
                strNomSvr = "Servidor de RED"

            Case "011010"
                modCnx = 2
                strNomSvr = "Servidor INTERNET"

            Case Else
                modCnx = 0
                strNomSvr = "Servidor LOCAL"

        End Select

    End Sub
    ''' <summary>
    ''' Builds a SQL literal: blank input becomes NULL, and other input has its quotes doubled, is
    ''' trimmed and is wrapped in quotes, e.g. " O'Brien " gives 'O''Brien'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then Return "NULL"
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function
    Private Sub Autorizar_Cnx()
        ' modAccBD2 is the license's access level, and each level adds one option: "010010" allows
        ' local only, "010110" adds network and "011010" adds internet. An unknown code allows
        ' local only.
        Select Case modAccBD2
            Case "010010"
                radLoc.Enabled = True
                radRed.Enabled = False
                radErp.Enabled = False

            Case "010110"
                radLoc.Enabled = True
                radRed.Enabled = True
                radErp.Enabled = False

            Case "011010"
                radLoc.Enabled = True
                radRed.Enabled = True
                radErp.Enabled = True

            Case Else
                radLoc.Enabled = True
                radRed.Enabled = False
                radErp.Enabled = False
        End Select
    End Sub

    Private Sub radLoc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLoc.CheckedChanged

        ' Clears all three combo texts; Exhibe_modSvrSql relies on this running before it writes
        ' the server name.
        Limpiar_Combos()

        cmbLoc.Enabled = True
        cmbRed.Enabled = False
        cmbErp.Enabled = False

        modCnx = 0
        modNomSvr = "Local"

        strNomSvr = "Servidor LOCAL"

        cmbLoc.Focus()

    End Sub

    Private Sub radRed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radRed.CheckedChanged

        Limpiar_Combos()

        cmbLoc.Enabled = False
        cmbRed.Enabled = True
        cmbErp.Enabled = False

        modCnx = 1
        modNomSvr = "Red"

        strNomSvr = "Servidor de RED"

        cmbRed.Focus()

    End Sub

    Private Sub radErp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radErp.CheckedChanged

        Limpiar_Combos()

        cmbLoc.Enabled = False
        cmbRed.Enabled = False
        cmbErp.Enabled = True

        modCnx = 2
        modNomSvr = "Internet"

        strNomSvr = "Servidor INTERNET"

        cmbErp.Focus()

    End Sub
    Private Sub Limpiar_Combos()

        cmbLoc.Text = vbNullString
        cmbRed.Text = vbNullString
        cmbErp.Text = vbNullString

    End Sub
    Private Sub Exhibe_modSvrSql()

        Select Case modCnx

            Case 0  'Conexión local
                ' Checked goes first: when the value changes it raises the CheckedChanged
                ' handlers, whose Limpiar_Combos must run before the Text assignments below.
                Me.radLoc.Checked = True
                Me.cmbLoc.Text = modSvrSql : Me.cmbRed.Text = "" : Me.cmbErp.Text = ""
                Me.cmbLoc.Enabled = True : Me.cmbRed.Enabled = False : Me.cmbErp.Enabled = False
                Me.radLoc.Focus()

            Case 1  'Conexión red
                Me.radRed.Checked = True
                Me.cmbLoc.Text = "" : Me.cmbRed.Text = modSvrSql : Me.cmbErp.Text = ""
                Me.cmbLoc.Enabled = False : Me.cmbRed.Enabled = True : Me.cmbErp.Enabled = False
                Me.cmbRed.Focus()

            Case 2  'Conexión Erp
                Me.radErp.Checked = True
                Me.cmbLoc.Text = "" : Me.cmbRed.Text = "" : Me.cmbErp.Text = modSvrSql
                Me.cmbLoc.Enabled = False : Me.cmbRed.Enabled = False : Me.cmbErp.Enabled = True
                Me.cmbErp.Focus()

        End Select

    End Sub
    Private Sub Asignar_modSvrSql()

        ' The three codes written here are the same ones Asigna_modCnx and Autorizar_Cnx
        ' recognise.
        Select Case modCnx

            Case 0  'Conexión local
                modSvrSql = Me.cmbLoc.Text.Trim
                modAccBD = "010010"
                modNomSvr = "Local"

            Case 1  'Conexión red
                modSvrSql = Me.cmbRed.Text.Trim
                modAccBD = "010110"
                modNomSvr = "Red"

            Case 2  'Conexión Erp
                modSvrSql = Me.cmbErp.Text.Trim
                modAccBD = "011010"
                modNomSvr = "Internet"
        End Select

    End Sub

    'Local
    Private Sub Cargar_CmbLoc()

        Try

            ' File names in the Loc folder are the server names; Sustituir_caracter turns each "_"
            ' into "\", so a file "SRV01_SQLEXPRESS" appears as "SRV01\SQLEXPRESS", since a file
            ' name cannot hold a backslash.
            strNombre = Dir(strPathSierraDocsLoc & "\*.*", FileAttribute.Normal)    ' Recupere el primer archivo coincidente.
            Sustituir_caracter()
            intIndx = 0
            If Len(strNombre) <> 0 Then
                Me.cmbLoc.Items.Add(strNombre)
                ' The entry equal to the current modSvrSql is selected, which shows the saved
                ' server when the form opens.
                If modSvrSql = strNombre Then
                    Me.cmbLoc.SelectedIndex = intIndx
                    cmbLoc.Text = Me.cmbLoc.SelectedItem
                End If
                Do
                    strNombre = Dir()    ' Recupere otro archivo coincidente.
                    Sustituir_caracter()
                    ' intIndx is raised before the end check, so it always matches the index of
                    ' the item about to be added.
                    intIndx += 1
                    If strNombre = "" Then Exit Do
                    Me.cmbLoc.Items.Add(strNombre)
                    If modSvrSql = strNombre Then
                        Me.cmbLoc.SelectedIndex = intIndx
                        cmbLoc.Text = Me.cmbLoc.SelectedItem
                    End If
                Loop Until strNombre = ""   ' Inicie el bucle.
            End If
        Catch ex As Exception
        End Try

        'remover ultima cadena vacia
        Me.cmbLoc.Items.Remove(strNombre)

    End Sub
    Private Sub Sustituir_caracter()

        ' Rewrites strNombre in place with the Mid statement; the length never changes, and an
        ' empty name skips the loop.
        For intI = 1 To Len(strNombre)
            If Mid(strNombre, intI, 1) = "_" Then
                Mid(strNombre, intI, 1) = "\"
            End If
        Next

    End Sub
    Private Sub Borrar_CmbLoc()
        ' Selecting index 0 throws when the combo is empty, which ends the method; otherwise items
        ' are removed through the selection until the selected item is empty or an exception, such
        ' as an index past the end, ends the loop.
        Try
            Me.cmbLoc.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = Me.cmbLoc.SelectedItem
        Do While (Me.cmbLoc.SelectedItem <> "")
            Try
                Me.cmbLoc.Items.Remove(strNombre)
                Me.cmbLoc.SelectedIndex = Me.cmbLoc.SelectedIndex + 1
                strNombre = Me.cmbLoc.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop
    End Sub

    'Red
    Private Sub Cargar_CmbRed()

        Try

            strNombre = Dir(strPathSierraDocsRed & "\*.*", FileAttribute.Normal)    ' Recupere el primer archivo coincidente.
            Sustituir_caracter()
            intIndx = 0
            If Len(strNombre) <> 0 Then
                Me.cmbRed.Items.Add(strNombre)
                If modSvrSql = strNombre Then
                    Me.cmbRed.SelectedIndex = intIndx
                    cmbRed.Text = Me.cmbRed.SelectedItem
                End If
                Do
                    strNombre = Dir()    ' Recupere otro archivo coincidente.
                    Sustituir_caracter()
                    intIndx += 1
                    If strNombre = "" Then Exit Do
                    Me.cmbRed.Items.Add(strNombre)
                    If modSvrSql = strNombre Then
                        Me.cmbRed.SelectedIndex = intIndx
                        cmbRed.Text = Me.cmbRed.SelectedItem
                    End If
                Loop Until strNombre = ""   ' Inicie el bucle.
            End If
        Catch ex As Exception
        End Try

        'remover ultima cadena vacia
        Me.cmbRed.Items.Remove(strNombre)

    End Sub
    Private Sub Borrar_CmbRed()
        Try
            Me.cmbRed.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = Me.cmbRed.SelectedItem
        Do While (Me.cmbRed.SelectedItem <> "")
            Try
                Me.cmbRed.Items.Remove(strNombre)
                Me.cmbRed.SelectedIndex = Me.cmbRed.SelectedIndex + 1
                strNombre = Me.cmbRed.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop

    End Sub

    'Erp
    Private Sub Cargar_CmbErp()

        Try

            ' Unlike the Loc and Red loaders, Erp names are shown exactly as stored, without
            ' replacing "_".
            strNombre = Dir(strPathSierraDocsErp & "\*.*", FileAttribute.Normal)    ' Recupere el primer archivo coincidente.
            intIndx = 0
            If Len(strNombre) <> 0 Then
                Me.cmbErp.Items.Add(strNombre)
                If modSvrSql = strNombre Then
                    Me.cmbErp.SelectedIndex = intIndx
                    cmbErp.Text = Me.cmbErp.SelectedItem
                End If
                Do
                    strNombre = Dir()    ' Recupere otro archivo coincidente.
                    intIndx = intIndx + 1
                    If strNombre = "" Then Exit Do
                    Me.cmbErp.Items.Add(strNombre)
                    If modSvrSql = strNombre Then
                        Me.cmbErp.SelectedIndex = intIndx
                        cmbErp.Text = Me.cmbErp.SelectedItem
                    End If
                Loop Until strNombre = ""   ' Inicie el bucle.
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub Borrar_CmbErp()
        Try
            Me.cmbErp.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try
        strNombre = Me.cmbErp.SelectedItem
        Do While (Me.cmbErp.SelectedItem <> "")
            Try
                Me.cmbErp.Items.Remove(strNombre)
                Me.cmbErp.SelectedIndex = Me.cmbErp.SelectedIndex + 1
                strNombre = Me.cmbErp.SelectedItem
            Catch ex As Exception
                Exit Do
            End Try
        Loop
    End Sub

    'Verifica la carpeta
    Private Sub Verifica_Carpeta()
        'Verificar la existencia del directorio
        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocs)
        'Si no existe el directorio
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocs)
            Catch ex As Exception
            End Try
        End If
        ' The parent folder is created first; each subfolder is checked and created on its own,
        ' and creation errors are ignored.
        ExisteCarpeta = System.IO.Directory.Exists(strPathSierraDocsLoc)
        If ExisteCarpeta = False Then
            Try
                MkDir(strPathSierraDocsLoc)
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

    Private Sub Define_conexion()

        'Habilitar el servidor a conectar
        claServidor.Leer_servidor()

        'Define la cadena de conexion
        modstrBDSEG = "BDSeg"
        ' Claveservidor.Leer_servidor runs before this line, and the string is built from the
        ' modSvrSql in place afterwards; the catalog is always BDSeg and the user is always sa.
        modstrCnnBDSEG = "Data Source=" & modSvrSql & _
                ";User ID=sa;Password=" & modPswSql & _
                ";Initial Catalog=" & modstrBDSEG

        'Define el valor de modCnx (Servidor autorizado)
        Asigna_modCnx()

        'Exhibe el tipo de servidor autorizado en el StatusBar
        modNomSvr = strNomSvr

        'Exhibe en el status bar la licencia de la Pc
        claCalcLicPc.Calcular_LicPc()
        ' Calcular_LicPc runs first, and then panel 2 shows mMac.
        Me.sbaPrincipal.Panels(2).Text = mMac

    End Sub

    'Funcion PruebaConexion_BDSeg
    Public Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "" _
                    , Optional ByVal Password As String = "" _
                    , Optional ByVal DataSource As String = "") As String

        ' Returns "" on success and the error text on failure; the
        ' Finally closes and disposes the connection either way, so this only tests reachability.
        If cnnBDSeg.State <> ConnectionState.Open Then

            ' If the connection is already open, no test is made and "" is returned.
            Try

                cnnBDSeg.ConnectionString = modstrCnnBDSEG
                cnnBDSeg.Open()
                Return ""

            Catch ex As Exception

                Return ex.Message

            Finally

                cnnBDSeg.Close()
                cnnBDSeg.Dispose()

            End Try

        End If

        Return ""

    End Function

    Private Sub cmbLic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLic.SelectedIndexChanged
        ' Three steps run in order, and each runs only if the previous one left bolError False:
        ' read the access level, copy the license key, then rewrite LicSvr.key. The connection and
        ' controls are rebuilt only when all three succeed.
        Leer_ConexionAut()
        If bolError = False Then
            Copia_SierraLicsSS_WinLic00()
            If bolError = False Then
                Grabar_conexionAutLicSvr()
            End If
        End If

        If bolError = False Then
            'Cargar la cadena de conexion a la base de datos
            Define_conexion()

            'Exhibe en los combos los parametros actuales
            Exhibe_modSvrSql()

            'Define los iconos habilitados
            Autorizar_Cnx()
        End If
    End Sub

    Private Sub Leer_ConexionAut()

        bolError = True

        ' The first six characters of the combo text are the license key, e.g. "000123  Empresa  -
        ' Nombre" opens "SS000123.key".
        strKey = "SS" & Mid(cmbLic.Text, 1, 6) & ".key"

        'Abrir key
        strFue = modPathLics & "\" & strKey

        'OPEN ARCHIVO para LECTURA
        Try
            'abrir para lectura
            objStreamReader = New StreamReader(strFue)

            'leer linea
            strLinea = objStreamReader.ReadLine()

            'desencriptar
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            ' The license's access level sits at characters 810 to 815 of the decrypted line and
            ' becomes modAccBD2, which drives Autorizar_Cnx.
            strLinea = objDesencriptado.ToString

            'cargar licencia
            modAccBD2 = Mid(strLinea, 810, 6).Trim

            'cerrar archivo
            objStreamReader.Close()

            bolError = False

        Catch ex As Exception
            ' bolError stays True here, so cmbLic_SelectedIndexChanged stops before copying or
            ' rewriting anything.
            objStreamReader.Close()
        End Try

    End Sub

    Private Sub Copia_SierraLicsSS_WinLic00()

        bolError = True

        Try
            ' The source is the license folder at the drive root, and the destination is the fixed
            ' SS000000.key slot that Leer_LicenciaTemporal reads on the next start.
            strFue = Mid(CurDir(), 1, 2) & "\SierraLics\SS" & Mid(cmbLic.Text, 1, 6) & ".key"
            strDes = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"

            ' FileCopy overwrites the destination; any error leaves bolError True.
            FileCopy(strFue, strDes)

            bolError = False

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Grabar_conexionAutLicSvr()

        bolError = True

        Try

            'Abre el archivo LicSvr.key
            objStreamReader = New StreamReader(strPathLicSvr)

            'Lee una linea del archivo
            strLinea = objStreamReader.ReadLine()

            'Desencriptado
            objDesencriptado = FuncCls.DecryptPassword(strLinea)

            ' LicSvr.key is fixed width: server at 1 to 50, password at 51 to 58 and access code
            ' at 59 to 64.
            strLinea = objDesencriptado.ToString

            'cargar datos
            modSvrSql = Mid(strLinea, 1, 50).Trim
            modPswSql = Mid(strLinea, 51, 8).Trim
            modAccBD = Mid(strLinea, 59, 6).Trim

            'cerrar archivo
            objStreamReader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & "LicPc.key.  Ejecute Licencia Pc en Servidor" & Chr(13) & "GenKey", _
                            "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Grabar archivo
        Try

            'abrir para escritura
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicSvr, False)

            'dar formato al registro
            modSvrSql = modSvrSql & Microsoft.VisualBasic.StrDup(50 - Len(modSvrSql), " ")
            ' The server is padded to 50 and the password to 8 so the positions read above line up
            ' again; e.g. "SRV01" gets 45 spaces. A longer value makes StrDup throw, which lands
            ' in the Catch with bolError still True.
            modPswSql = modPswSql & Microsoft.VisualBasic.StrDup(8 - Len(modPswSql), " ")
            strLinea = ""
            strLinea = strLinea & modSvrSql
            strLinea = strLinea & modPswSql
            strLinea = strLinea & modAccBD
            ' The license access level is appended at characters 65 to 70; the file is written
            ' even when the read above failed, using the module values already in place.
            strLinea = strLinea & modAccBD2

            'Encriptar
            objEncriptado = FuncCls.EncryptPassword(strLinea)

            'escribir registro
            objStreamWriter.WriteLine(objEncriptado.ToString)

            'cerrar archivo
            objStreamWriter.Close()

            ' Only a completed write clears bolError, so the caller rebuilds the connection only
            ' after LicSvr.key has been rewritten.
            bolError = False

        Catch ex As Exception
            objStreamWriter.Close()
        End Try


    End Sub
    Private Sub Leer_SvrLoc()

        ' Changes the process current directory, so the relative name in strSvrLoc is found inside
        ' WinLic.
        ChDir(strPathWinLic)

        strRegLic = "0"
        strNomSvrLoc = ""

        Try
            'abre archivo
            objStreamReader = New StreamReader(strSvrLoc)

            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)

            strLinea = objDesencriptado.ToString

            ' Characters 1 to 3 hold the saved license index and 4 to 83 the server text; a read
            ' failure keeps the defaults "0" and "".
            strRegLic = Mid(strLinea, 1, 3).Trim
            strNomSvrLoc = Mid(strLinea, 4, 80).Trim

            'cierra archivo
            objStreamReader.Close()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Grabar_SvrLoc()

        ChDir(strPathWinLic)

        ' Saves the position and text of the chosen license so Leer_SvrLoc can restore them.
        strRegLic = Me.cmbLic.SelectedIndex.ToString
        strNomSvrLoc = Me.cmbLic.SelectedItem.ToString.Trim

        'Grabar archivo
        Try

            'abrir para escritura
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strSvrLoc, False)

            'dar formato al registro
            strRegLic = Microsoft.VisualBasic.StrDup(3 - Len(strRegLic.Trim), "0") & strRegLic.Trim
            ' The index is left-padded with zeros to three digits (7 gives "007") and the text is
            ' right-padded to 80, matching the Mid positions in Leer_SvrLoc.
            strNomSvrLoc = strNomSvrLoc & Microsoft.VisualBasic.StrDup(80 - Len(strNomSvrLoc), " ")

            strLinea = ""
            strLinea = strLinea & strRegLic
            strLinea = strLinea & strNomSvrLoc

            'Encriptar
            objEncriptado = FuncCls.EncryptPassword(strLinea)

            'escribir registro
            objStreamWriter.WriteLine(objEncriptado.ToString)

            'cerrar archivo
            objStreamWriter.Close()

        Catch ex As Exception
            objStreamWriter.Close()
            MessageBox.Show(ex.Message, ToString)
        End Try

    End Sub
    Private Sub Crear_LicPc()

        Try

            'abrir para escritura
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicPc, False)

            ' LicPc.key is overwritten with an encrypted line of six spaces.
            strRegistro = "      "

            strLinea = strRegistro

            'Encriptar
            objEncriptado = FuncCls.EncryptPassword(strLinea)

            'escribir registro
            objStreamWriter.WriteLine(objEncriptado.ToString)

            'cerrar archivo
            objStreamWriter.Close()

        Catch ex As Exception
            objStreamWriter.Close()
        End Try

    End Sub
    Private Sub Calcular_Licencia()

        'Sustituir caracteres
        strLic = ""
        For intI = 1 To 6
            ' Takes the two hex characters at positions 1, 4, 7, 10, 13 and 16 of the
            ' colon-separated MAC, e.g. "00:1A:2B:3C:4D:5E" gives "001A2B3C4D5E".
            strLic = strLic & Mid(strMac, 2 * (intI - 1) + intI, 2)
        Next
        'calcular codigo de la licencia
        dblLic = 0
        ' Reads the 12 characters from the right as hexadecimal digits with weight 16^(intI-1);
        ' "001A2B3C4D5E" gives 112394521950.
        For intI = 1 To 12
            intK = 13 - intI
            If Mid(strLic, intK, 1) = "A" Then
                dblLic = dblLic + (10 * 16 ^ (intI - 1))
            ElseIf Mid(strLic, intK, 1) = "B" Then
                dblLic = dblLic + (11 * 16 ^ (intI - 1))
            ElseIf Mid(strLic, intK, 1) = "C" Then
                dblLic = dblLic + (12 * 16 ^ (intI - 1))
            ElseIf Mid(strLic, intK, 1) = "D" Then
                dblLic = dblLic + (13 * 16 ^ (intI - 1))
            ElseIf Mid(strLic, intK, 1) = "E" Then
                dblLic = dblLic + (14 * 16 ^ (intI - 1))
            ElseIf Mid(strLic, intK, 1) = "F" Then
                dblLic = dblLic + (15 * 16 ^ (intI - 1))
            Else
                ' Digits go through Val; only uppercase A to F get the values 10 to 15.
                dblLic = dblLic + (Val(Mid(strLic, intK, 1)) * 16 ^ (intI - 1))
            End If
        Next
    End Sub
    Private Sub Leer_LicenciaTemporal()

        'Abrir key
        strLicencia = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"

        Try

            'Abre el archivo licencia temporal
            objStreamReader = New StreamReader(strLicencia)

            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)

            strLinea = objDesencriptado.ToString

            ' The temporary license line holds the key at 1 to 6, the company name at 7 to 86 and
            ' the code at 87 to 94.
            strClaveLicencia = Mid(strLinea, 1, 6).Trim

            'Cargar licencia general
            modClaveLicencia = strClaveLicencia

            'Carga nombre de empresa
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim

            'Cargar codigo de licencia
            modCodigo = Mid(strLinea, 87, 8).Trim

            objStreamReader.Close()

        Catch ex As Exception
            ' On failure the module values keep whatever they held, so Leer_Licencia_SSkey, which
            ' runs next, builds its path from the previous key.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
            MessageBox.Show(ex.Message.ToString & Chr(13) & "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

    End Sub
    Private Sub Leer_Licencia_SSkey()

        'Abrir key
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"
        ' The path above uses strClaveLicencia as Leer_LicenciaTemporal left it, so that method
        ' must run first; this line reloads it from modClaveLicencia.
        strClaveLicencia = modClaveLicencia

        Try

            'Abre el archivo licencia de Usuario
            objStreamReader = New StreamReader(strLicencia)

            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)

            strLinea = objDesencriptado.ToString

            'recupera autorizaciones
            strAutorizaciones = Mid(strLinea, 103, 50).Trim

            'Cargar licencia Pc
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            ' Characters 710 to 715 hold the PC license and feed both mLicAutPc and modLicPc. The
            ' other fields are code at 87 to 94, key at 95 to 102, authorizations at 103 to 152,
            ' demo at 153 to 202 and registration at 707 to 709.
            modLicPc = Mid(strLinea, 710, 6).Trim

            'Cargar licencia general
            modAutorizaciones = Mid(strLinea, 103, 50).Trim

            'Cargar licencia Demo
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim

            'Cargar Clave de registro
            modCnr = Mid(strLinea, 707, 3).Trim

            '12- cargar codigo
            mCod = Mid(strLinea, 87, 8).Trim

            '13- Clave de licencia
            mCve = Mid(strLinea, 95, 8).Trim

            ' On an error the reader is not closed; the message shows the exception text only.
            objStreamReader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
