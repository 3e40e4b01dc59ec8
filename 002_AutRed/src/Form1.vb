' A Windows form that checks the machine and the user before letting them choose the SQL server to
' connect to. On load it checks for a second running copy, reads the server name, requires a
' credentials file and a plausible system date, and runs a login dialog. After that it fills a
' local and a network combo box from file names in two folders. A toolbar button validates and
' saves the chosen server. Most state lives in shared module variables (modSvrSql, modCnx,
' modAccBD, modNomSvr), which the server class reads and writes, so the order of calls below
' matters.
Imports System.IO
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.ServiceProcess

Public Class Form1
    Private frmAcceso As New frmSeg_Acceso
    Private strFue As String
    Dim BolErrorServidor As Boolean
    Dim strRegistro As String
    Dim strNomSvr As String
    Dim strRegSvr As New Module1.RegistroServidor
    Dim claServidor As New claseServidor
    Dim claCalcLicPc As New claseCalcularLicPc
    Dim dblLic As Double
    Dim strMac As String
    Dim strLic As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim intK As Integer
    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps only the drive of the current directory, so "C:\Work" gives
    ''' "C:\SierraDocs". All the folder paths below are built on that drive.
    ''' </summary>
    Dim strPathSierraDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    Dim strPathSierraDocsLoc As String = Mid(CurDir, 1, 2) & "\SierraDocs\Loc"
    Dim strPathSierraDocsRed As String = Mid(CurDir, 1, 2) & "\SierraDocs\Red"
    Dim strPathSierraDocsErp As String = Mid(CurDir, 1, 2) & "\SierraDocs\Erp"
    Dim ExisteCarpeta As Boolean
    Dim strNombre As String
    Dim strPF As String
    Dim strSqlServer As String
    Dim intIndx As Integer
    Private claInstSS As New claseInstalarSS
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    ''' <summary>
    ''' Relative folder appended to the Program Files path chosen in Form1_Load to locate ss.dat.
    ''' </summary>
    Dim strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Dim FuncCls As New EncDecMD5
    Private claInstServSie As New claseInstServSierra
    Dim strLinea As String
    Dim strPathSsDat As String
    Dim objStreamReader As StreamReader
    Dim objDesencriptado As Object
    Dim objStreamWriter As StreamWriter
    Dim objEncriptado As Object

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The single-instance check runs only when sierra.txt is absent from the docs folder. With
        ' that file present, several copies may run.
        If Not System.IO.File.Exists(strPathSierraDocs & "\sierra.txt") Then
            If Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Autorización de licencia temporal", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ' On a 64-bit processor the x86 Program Files folder is used, so ss.dat is looked for
        ' where a 32-bit install puts it.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        'Instalar servicio
        claInstServSie.Instalar_ServicioSierra()
        'Fin servicio

        'Asignar el nombre del servidor SQL al objeto de lectura
        strSqlServer = Mid(CurDir, 1, 2) & "\SierraDocs\SqlServer.txt"
        If System.IO.File.Exists(strSqlServer) Then
            ' Only the first line of SqlServer.txt is read. If it cannot be read, as in an empty
            ' file, the server name becomes empty.
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            ' Fallback server name used when SqlServer.txt does not exist.
            mSvr = "dbserver.example"
        End If
        'Fin Asignar el nombre del servidor SQL al objeto de lectura
        'Asignar Path Url >>>Para comparar
        mPathUrl = "http://" + mSvr
        'Grabar la contraseña del servidor para los usuarios en ss.dat
        claInstSS.Instalar_PswSS()

        strPathSsDat = strPF & strDirUti & "ss.dat"
        ' Loading stops if ss.dat is missing or if the user password is still empty after
        ' Instalar_PswSS has run. Both cases show the same message.
        If Not System.IO.File.Exists(strPathSsDat) Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Soporte...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            If mPswUsr = "" Then
                Beep()
                MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Soporte...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If
        'Fin Grabar la contraseña del servidor para los usuarios


        Dim dtmFecVal As DateTime
        ' If mFecVal cannot be converted to a date, today's date is used, so the date check below
        ' passes.
        Try
            dtmFecVal = mFecVal
        Catch ex As Exception
            dtmFecVal = Today.Date
        End Try
        ' Refuses to run when the computer clock is earlier than the stored date.
        If Today.Date < dtmFecVal Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & "Comuniquese a Soporte...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' Leer_servidor must run first because it fills modSvrSql and modPswSql, which the
        ' security-database connection string below uses.
        claServidor.Leer_servidor()
        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG
        frmAcceso.ShowDialog()
        If Not modPassword Then
            MessageBox.Show("Clave no autorizada", "Acceso no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            claServidor.Leer_servidor()
            Asigna_modCnx()
            modCnx = 1
            Exhibe_modSvrSql()
            Autorizar_Cnx()
            claCalcLicPc.Calcular_LicPc()
            sbaPrincipal.Panels(1).Text = mMac
            Verifica_Carpeta()
            Cargar_CmbLoc()
            Cargar_CmbRed()
        End If
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Button index 2 opens the info dialog. Index 4 copies the chosen server into the module
        ' variables, validates it, and saves it only if validation raised no error.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Dim FrmInfo As New Info
                FrmInfo.ShowDialog()
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' Asignar_modSvrSql has to run before Valida_servidor so the server class sees the
                ' current selection.
                Asignar_modSvrSql()
                claServidor.Valida_servidor()
                BolErrorServidor = claServidor.bolValidaSvr
                If Not BolErrorServidor Then
                    claServidor.Grabar_servidor()
                    Exhibe_modSvrSql()
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor " & modSvrSql & "  " & Chr(13) & "   AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Nombre del servidor " & modSvrSql & "  " & Chr(13) & "   NO AUTORIZADO... ", strNomSvr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Cursor.Current = Cursors.Default

        End Select
    End Sub

    Private Sub cmRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRed.Click
        Dim frm As New Red
        frm.ShowDialog()
        ' After the network dialog closes, the combo is emptied and reloaded so that entries added
        ' or removed there show up.
        Borrar_CmbRed()
        Cargar_CmbRed()
    End Sub

    ''' <summary>
    ''' Maps the stored access code to a connection kind: 0 for local, 1 for network, 2 for ERP. Any
    ''' unknown code falls back to local.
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
    ''' Uses the second access code (modAccBD2) to decide which radio buttons are usable. Local is
    ''' always enabled, and network only for the codes "010110" and "011010".
    ''' </summary>
    Private Sub Autorizar_Cnx()
        Select Case modAccBD2
            Case "010010"
                radLoc.Enabled = True
                radRed.Enabled = False
            Case "010110"
                radLoc.Enabled = True
                radRed.Enabled = True
            Case "011010"
                radLoc.Enabled = True
                radRed.Enabled = True
            Case Else
                radLoc.Enabled = True
                radRed.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked, so this runs
    ''' on any change of radLoc and clears both combos each time.
    ''' </summary>
    Private Sub radLoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoc.CheckedChanged
        Limpiar_Combos()
        cmbLoc.Enabled = True
        cmbRed.Enabled = False
        modCnx = 0
        modNomSvr = "Local"
        strNomSvr = "Servidor LOCAL"
        cmbLoc.Focus()
    End Sub

    ''' <summary>
    ''' Unlike the local handler, this neither clears the combos nor disables cmbLoc.
    ''' </summary>
    Private Sub radRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRed.CheckedChanged
        cmbRed.Enabled = True
        modCnx = 1
        modNomSvr = "Red"
        strNomSvr = "Servidor de RED"
        cmbRed.Focus()
    End Sub

    ''' <summary>
    ''' For kind 2 (ERP) both combos are emptied and disabled and no radio button is set.
    ''' </summary>
    Private Sub Exhibe_modSvrSql()
        Select Case modCnx
            Case 0
                cmbLoc.Text = modSvrSql
                cmbRed.Text = ""
                cmbLoc.Enabled = True
                cmbRed.Enabled = False
                ' Setting Checked raises radLoc_CheckedChanged when the value actually changes.
                radLoc.Checked = True
                radLoc.Focus()
            Case 1
                cmbLoc.Text = ""
                cmbRed.Text = modSvrSql
                cmbLoc.Enabled = False
                cmbRed.Enabled = True
                radRed.Checked = True
                cmbRed.Focus()
            Case 2
                cmbLoc.Text = ""
                cmbRed.Text = ""
                cmbLoc.Enabled = False
                cmbRed.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Copies the selection into the module variables. Local always becomes "(local)", and network
    ''' takes the trimmed combo text. Kind 2 changes only the code and name and leaves modSvrSql as
    ''' it was.
    ''' </summary>
    Private Sub Asignar_modSvrSql()
        Select Case modCnx
            Case 0
                modSvrSql = "(local)"
                modAccBD = "010010"
                modNomSvr = "Local"
            Case 1
                modSvrSql = cmbRed.Text.Trim
                modAccBD = "010110"
                modNomSvr = "Red"
            Case 2
                modAccBD = "011010"
                modNomSvr = "Internet"
        End Select
    End Sub

    Private Sub Limpiar_Combos()
        cmbLoc.Text = Nothing
        cmbRed.Text = Nothing
    End Sub

    ''' <summary>
    ''' Each file name in the Loc folder becomes a server entry. intIndx follows the position of
    ''' each added item so the entry equal to modSvrSql can be selected. Any exception ends the
    ''' listing silently.
    ''' </summary>
    Private Sub Cargar_CmbLoc()
        Try
            ' Dir with a pattern starts the enumeration, and each later call to Dir() without
            ' arguments returns the next name, or "" when none are left.
            strNombre = Dir(strPathSierraDocsLoc & "\*.*", FileAttribute.Normal)
            Sustituir_caracter()
            intIndx = 0
            If Len(strNombre) <> 0 Then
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
                    End If
                    cmbLoc.Items.Add(strNombre)
                    If modSvrSql = strNombre Then
                        cmbLoc.SelectedIndex = intIndx
                        cmbLoc.Text = cmbLoc.SelectedItem
                    End If
                Loop While strNombre <> ""
            End If
        Catch ex As Exception
        End Try
        ' Removes the item equal to the last value of strNombre. After a normal end of the listing
        ' that value is "".
        cmbLoc.Items.Remove(strNombre)
    End Sub

    ''' <summary>
    ''' Changes strNombre in place through the Mid statement, turning every "_" into "\". A file
    ''' named "SRV_SQLEXPRESS" becomes the server\instance name "SRV\SQLEXPRESS", because a
    ''' backslash cannot appear in a file name.
    ''' </summary>
    Private Sub Sustituir_caracter()
        For intI = 1 To Len(strNombre)
            If Mid(strNombre, intI, 1) = "_" Then
                Mid(strNombre, intI, 1) = "\"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties the combo one item at a time. If the list is already empty, selecting index 0 throws
    ''' and the method returns. The loop stops when the next selection throws or the selected item
    ''' is empty.
    ''' </summary>
    Private Sub Borrar_CmbLoc()
        Try
            cmbLoc.SelectedIndex = 0
        Catch ex As Exception
            Exit Sub
        End Try

        strNombre = cmbLoc.SelectedItem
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

    ''' <summary>
    ''' Same listing as Cargar_CmbLoc, applied to the Red folder and the network combo.
    ''' </summary>
    Private Sub Cargar_CmbRed()
        Try
            strNombre = Dir(strPathSierraDocsRed & "\*.*", FileAttribute.Normal)
            Sustituir_caracter()
            intIndx = 0
            If Len(strNombre) <> 0 Then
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
                    End If
                    cmbRed.Items.Add(strNombre)
                    If modSvrSql = strNombre Then
                        cmbRed.SelectedIndex = intIndx
                        cmbRed.Text = cmbRed.SelectedItem
                    End If
                Loop While strNombre <> ""
            End If
        Catch ex As Exception
        End Try
        cmbRed.Items.Remove(strNombre)
    End Sub

    ''' <summary>
    ''' Same emptying loop as Borrar_CmbLoc, applied to the network combo. It is called before each
    ''' reload so entries are not duplicated.
    ''' </summary>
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

    ''' <summary>
    ''' Creates the docs folder and then its Loc, Red and Erp subfolders. The parent comes first
    ''' because MkDir creates one level at a time. Failures are ignored, so later listings may
    ''' simply find no files.
    ''' </summary>
    Private Sub Verifica_Carpeta()

        ExisteCarpeta = Directory.Exists(strPathSierraDocs)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathSierraDocs)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathSierraDocsLoc)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathSierraDocsLoc)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathSierraDocsRed)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathSierraDocsRed)
            Catch ex As Exception
            End Try
        End If

        ExisteCarpeta = Directory.Exists(strPathSierraDocsErp)
        If Not ExisteCarpeta Then
            Try
                MkDir(strPathSierraDocsErp)
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
