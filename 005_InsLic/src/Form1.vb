' Lets the user pick a license code and copy its key file into place. On load, unless a marker
' file exists, it stops if another copy of the program is already running. It then fills the combo
' box with codes taken from the SS*.key file names in the source folder. Installing builds the
' source path from the chosen code, copies it to one fixed destination name, and closes the form.
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only the drive of the current directory is kept, so "C:\Apps" gives "C:\SierraLics".
    ''' </summary>
    Dim strPathFue As String = Mid(CurDir(), 1, 2) + "\SierraLics"
    Dim strPathDes As String = Mid(CurDir(), 1, 2) + "\WinLic"
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) + "\SierraDocs"
    Dim strFue As String
    Dim strDir As String
    Dim strDes As String
    Dim strLicenciaSS As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If File.Exists(strPathDocs + "\sierra.txt") = False Then
            ' A count above one means another process with this name exists.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Instalar Licencia", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        Call Proceso_CargarLicencias()
        cmbLicencia.Focus()
    End Sub

    Private Sub btnInstalar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstalar.Click
        strFue = strPathFue + "\SS" + cmbLicencia.Text + ".key"
        strDes = strPathDes + "\SS000000.key"
        ' Dir returns "" when nothing matches, so focus simply returns without a message.
        If Len(Dir(strFue, FileAttribute.Normal)) Then
            FileCopy(strFue, strDes)
            MessageBox.Show("Licencia " + cmbLicencia.Text + " instalada", "Status", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.Close()
        Else
            cmbLicencia.Focus()
        End If
    End Sub
    Private Sub Proceso_CargarLicencias()
        Try
            strLicenciaSS = strPathFue + "\SS*.key"
            ' Drops "SS" and keeps six characters: "SS123456.key" gives "123456".
            strDir = Mid(Dir(strLicenciaSS, FileAttribute.Normal), 3, 6)
            If Len(strDir) Then
                cmbLicencia.Items.Add(strDir)
                Do
                    ' Dir with no arguments continues the previous pattern search.
                    strDir = Mid(Dir(), 3, 6)
                    If strDir = "" Then Exit Do
                    cmbLicencia.Items.Add(strDir)
                Loop While strDir <> ""
            End If
            ' With no files this throws, and the empty Catch leaves the box empty.
            cmbLicencia.SelectedIndex = 0
            cmbLicencia.Text = cmbLicencia.SelectedItem
        Catch ex As Exception

        End Try

    End Sub


End Class
