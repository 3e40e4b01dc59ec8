' On load, this form refuses a second running copy unless sierra.txt exists under the drive's
' SierraDocs folder, resolves the Program Files folder, runs the service installer and lists
' license codes derived from network adapter MAC addresses. Licencia_Pc puts each MAC into the
' shared field strMac, and Calcular_Licencia leaves its number in dblLic. The last six digits of
' that number go into ListBox1 or ListBox2. Because the fields are shared scratch state, each MAC
' must be computed and read in that order.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Management
Imports System.IO

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#Region " Variables Globales "

    Dim strMac, strLic As String
    Dim intI, intJ, intK As Integer
    Dim dblLic As Double
    Dim strReg, strRegistro As String
    Dim strVer As String
    Dim strPrm As String = "LicPc.key"
    Dim mc As ManagementClass
    Dim mo As ManagementObject
    Dim moc As ManagementObjectCollection
    Dim claInstServSie As New claseInstServSierra
    ''' <summary>
    ''' Mid keeps the first two characters of the current directory, so "C:\App" gives
    ''' "C:\SierraDocs".
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\SierraDocs"
    Dim strPF As String

#End Region

#Region " SubRutina "

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not File.Exists(strPathDocs & "\sierra.txt") Then
            ' More than one process with this executable's name means another copy is already
            ' running.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Exhibir Licencias", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.Close()
                Return
            End If
        End If

        strVer = Environment.OSVersion.Version.Major
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        claInstServSie.Instalar_ServicioSierra()

        Licencia_Pc()
        Beep()
    End Sub

    Private Sub Licencia_Pc()
        mc = New ManagementClass("Win32_NetworkAdapterConfiguration")
        moc = mc.GetInstances()
        For Each mo In moc
            Try
                ' Adapters whose MacAddress is missing throw on ToString and are skipped by the
                ' empty Catch.
                If mo("IPEnabled") = True Then
                    strMac = mo("MacAddress").ToString
                    Calcular_Licencia()
                    ' Keeps the last six characters. For example, 00:1A:2B:3C:4D:5E gives dblLic
                    ' 112394521950, which becomes "521950".
                    strMac = Microsoft.VisualBasic.Right(dblLic.ToString, 6)
                    ListBox1.Items.Add(strMac)
                End If
            Catch ex As Exception
            End Try
        Next

        ' strVer holds the major version as a string, so this is a string comparison. When it
        ' passes, adapters without IP enabled are also listed, in ListBox2.
        If strVer >= "6" Then
            For Each mo In moc
                Try
                    If mo("IPEnabled") = False Then
                        strMac = mo("MacAddress").ToString
                        Calcular_Licencia()
                        strMac = Microsoft.VisualBasic.Right(dblLic.ToString, 6)
                        ListBox2.Items.Add(strMac)
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub Licencia_PCVista()
        mc = New ManagementClass("Win32_NetworkAdapterConfiguration")
        moc = mc.GetInstances()
        For Each mo In moc
            If mo("IPEnabled") = False Then
                Try
                    strMac = mo("MacAddress").ToString
                    Calcular_Licencia()
                    strMac = Microsoft.VisualBasic.Right(dblLic.ToString, 6)
                    ListBox1.Items.Add(strMac)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub Calcular_Licencia()
        strLic = ""
        For intI = 1 To 6
            ' Takes characters 1, 4, 7, 10, 13 and 16, which are the six hex pairs of
            ' "XX:XX:XX:XX:XX:XX" without the separators. This leaves 12 characters.
            strLic = strLic & Mid(strMac, (2 * (intI - 1)) + intI, 2)
        Next
        dblLic = 0
        ' Reads strLic from right to left, with intK running from 12 down to 1, and weights each
        ' digit by 16^(intI-1) to convert hex to decimal.
        For intI = 1 To 12
            intK = 13 - intI

            Select Case Mid(strLic, intK, 1)
                Case "A"
                    dblLic = dblLic + (10 * 16 ^ (intI - 1))
                Case "B"
                    dblLic = dblLic + (11 * 16 ^ (intI - 1))
                Case "C"
                    dblLic = dblLic + (12 * 16 ^ (intI - 1))
                Case "D"
                    dblLic = dblLic + (13 * 16 ^ (intI - 1))
                Case "E"
                    dblLic = dblLic + (14 * 16 ^ (intI - 1))
                Case "F"
                    dblLic = dblLic + (15 * 16 ^ (intI - 1))
                ' Only uppercase A to F are matched above. Val returns 0 for any other non-digit,
                ' including lowercase letters.
                Case Else
                    dblLic = dblLic + (Val(Mid(strLic, intK, 1)) * 16 ^ (intI - 1))
            End Select
        Next
    End Sub

#End Region

End Class
