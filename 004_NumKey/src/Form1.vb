' Derives a license number from the MAC address of the first network adapter with IP enabled,
' shows its last six digits, and writes two encrypted key files under WinLic on the current drive.
' Load runs the whole flow once: an optional single-instance check, service installation, then the
' adapter lookup. Calcular_Licencia fills the shared dblLic from strMac. The label text set from
' that result is what Crear_LicPc encrypts, so the call order matters. Any file error in either
' writer is swallowed without a message.
Imports System.IO
Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Dim strMac As String                'dirección mac

    ''' <summary>
    ''' Shared counters: Calcular_Licencia uses intI and intK as its loop state, so they keep
    ''' leftover values between calls.
    ''' </summary>
    Dim intI As Integer
    Dim intJ As Integer
    Dim intK As Integer
    Dim strLic As String
    Dim strRegistro As String


    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps the drive letter and colon of the current directory, so "C:" gives
    ''' "C:\WinLic\LicPc.key".
    ''' </summary>
    Private strPathLicPc As String = Mid(CurDir, 1, 2) & "\WinLic\LicPc.key"
    Private strPathLicSvr As String = Mid(CurDir, 1, 2) & "\WinLic\LicSvr.key"

    '' Añadido 3/12/2007
    Private strNomSvr As String = "(local)"
    Private strPswSvr As String = "PASSWORD"
    Private strVerSvr As String = "010010"
    Private strAccBD As String = "010010"
    Dim claInstServSie As New claseInstServSierra
    '' =======================================================
    Dim dblLic As Double
    Dim strRegPrm As RegistroParametro

    Dim FuncCls As New EncDecMD5

    ''Copiado de Menu 20110815
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    Dim strPF As String
    Dim strVer As String
    ''===========================

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Verificar si ya hay una instancia corriendo
        If Not File.Exists(strPathDocs & "\sierra.txt") Then
            ' This check runs only when sierra.txt is absent from the docs folder. A count above
            ' one means another process with the same executable name is running.
            If Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", _
                                "Exhibir Licencias", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If
        'Ver Version 20110505
        strVer = CStr(Environment.OSVersion.Version.Major)

        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        claInstServSie.Instalar_ServicioSierra()


        Dim objMC As New Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim objMOC As Management.ManagementObjectCollection = objMC.GetInstances

        Dim objMO As Management.ManagementObject

        For Each objMO In objMOC
            ' Only the first adapter with IP enabled is used. With none, no license is computed
            ' and neither file is written.
            If objMO("IPEnabled") = True Then
                strMac = objMO("MacAddress").ToString
                lblMac.Text = strMac.ToString
                Calcular_Licencia()
                ' Replaces the raw MAC just shown with at most the last six digits of the decimal
                ' license. Crear_LicPc reads this text.
                lblMac.Text = Microsoft.VisualBasic.Right(dblLic.ToString, 6)

                ' Dir returns an empty string when the PC key file is missing, and only then is
                ' the folder created.
                If Len(Dir(strPathLicPc)) = 0 Then
                    Try
                        ' On the drive of the current directory, like the paths above; an
                        ' existing folder raises an error, which is ignored.
                        MkDir(Mid(CurDir, 1, 2) & "\WinLic")
                    Catch ex As Exception
                    End Try
                End If
                Crear_LicPc()
                Crear_LicSvr()
                Beep()



                Exit For
            End If
        Next

    End Sub


    Private Sub Crear_LicPc()
        Try
            Dim objWriter As System.IO.StreamWriter
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicPc, False)
            Dim X As String = ""
            Dim encString
            ' Encrypts the displayed six-digit number, not the MAC itself, so Load must set lblMac
            ' first.
            X = lblMac.Text.Trim
            encString = FuncCls.EncryptPassword(X)
            objWriter.WriteLine(encString.ToString)
            objWriter.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Crear_LicSvr()
        Try
            Dim objWriter As System.IO.StreamWriter
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicSvr, False)
            Dim X As String = ""
            Dim encString
            '' Añadido 3/12/2007
            X = X & strNomSvr & StrDup(50 - Len(strNomSvr), " ")
            X = X & strPswSvr & StrDup(8 - Len(strPswSvr), " ")
            X = X & strVerSvr
            X = X & strAccBD
            '' ===============================================
            encString = FuncCls.EncryptPassword(X)
            objWriter.WriteLine(encString.ToString)
            objWriter.Close()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Calcular_Licencia()
        strLic = ""
        For intI = 1 To 6
            ' Start positions 1, 4, 7, 10, 13 and 16 take each two-character byte of a separated
            ' MAC such as "00:1A:2B:3C:4D:5E", dropping the separators to give "001A2B3C4D5E".
            strLic = strLic + Mid(strMac, 2 * (intI - 1) + (intI), 2)
        Next

        dblLic = 0
        ' Reads the 12 characters as a hexadecimal number, with the rightmost character as 16^0.
        ' For example, "00000000010A" gives 10 + 1*256 = 266. Only uppercase A to F are matched,
        ' and other characters go through Val, so a lowercase letter counts as 0.
        For intI = 1 To 12
            intK = 13 - intI
            Dim s As String = Microsoft.VisualBasic.Mid(strLic, intK, 1)
            If s = "A" Then
                dblLic = dblLic + (10 * 16 ^ (intI - 1))
            ElseIf s = "B" Then
                dblLic = dblLic + (11 * 16 ^ (intI - 1))
            ElseIf s = "C" Then
                dblLic = dblLic + (12 * 16 ^ (intI - 1))
            ElseIf s = "D" Then
                dblLic = dblLic + (13 * 16 ^ (intI - 1))
            ElseIf s = "E" Then
                dblLic = dblLic + (14 * 16 ^ (intI - 1))
            ElseIf s = "F" Then
                dblLic = dblLic + (15 * 16 ^ (intI - 1))
            Else
                dblLic = dblLic + (Val(Microsoft.VisualBasic.Mid(strLic, intK, 1)) * 16 ^ (intI - 1))
            End If

        Next
    End Sub

End Class
