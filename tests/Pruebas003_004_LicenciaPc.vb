Imports System.Net.NetworkInformation

Public Class Pruebas003_004_LicenciaPc

    ''' <summary>La licencia de cada adaptador con IP, por la regla: la MAC como número hexadecimal, sus últimos seis dígitos.</summary>
    Friend Shared Function LicenciasEsperadas() As String()
        ' Adapters that are up, have an IP and have a nonzero MAC; for 00:1A:2B:3C:4D:5E the hex
        ' value 001A2B3C4D5E is 112394521950, so the licence is its last six digits, 521950.
        Return NetworkInterface.GetAllNetworkInterfaces() _
            .Where(Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso n.GetIPProperties().UnicastAddresses.Count > 0) _
            .Select(Function(n) n.GetPhysicalAddress().GetAddressBytes()) _
            .Where(Function(b) b.Any(Function(x) x <> 0)) _
            .Select(Function(b) Right(CStr(Convert.ToInt64(String.Concat(b.Select(Function(x) x.ToString("X2"))), 16)), 6)).ToArray()
    End Function

    <Fact>
    Public Sub LicsPc_lista_la_licencia_de_cada_adaptador()
        Preparar("SierraDocs")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        Dim frm = Abrir(New LicsPc.Form1)
        Assert.Equal(LicenciasEsperadas(), frm.ListBox1.Items.Cast(Of String).ToArray())
        frm.Close()
    End Sub

    ''' <summary>
    ''' In the last case the lowercase "a" counts as zero: 00:00:00:00:01:0a gives 0x100 = 256
    ''' instead of 0x10A = 266.
    ''' </summary>
    <Theory>
    <InlineData("00:00:00:00:01:0A", 266.0)>
    <InlineData("00:1A:2B:3C:4D:5E", 112394521950.0)>
    <InlineData("00:00:00:00:01:0a", 256.0)>
    Public Sub La_regla_lee_la_MAC_como_hexadecimal(ByVal strMac As String, ByVal dblEsperado As Double)
        ' LicsPc and NumKey must compute the same value from the same MAC, set through their
        ' private strMac field.
        Dim frm As New LicsPc.Form1
        Asignar(frm, "strMac", strMac)
        Llamar(frm, "Calcular_Licencia")
        Assert.Equal(dblEsperado, CDbl(Campo(frm, "dblLic")))
        Dim frmNum As New NumKey.Form1
        Asignar(frmNum, "strMac", strMac)
        Llamar(frmNum, "Calcular_Licencia")
        Assert.Equal(dblEsperado, CDbl(Campo(frmNum, "dblLic")))
    End Sub

    <Fact>
    Public Sub NumKey_muestra_la_licencia_y_escribe_LicPc_y_LicSvr()
        Preparar("SierraDocs")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        Dim frm = Abrir(New NumKey.Form1)
        Dim strLic As String = LicenciasEsperadas()(0)
        Assert.Equal(strLic, frm.lblMac.Text)
        Dim cls As New NomSvr.EncDecMD5
        Assert.Equal(strLic, cls.DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicPc.key"))(0)))
        ' LicSvr.key is expected to hold "(local)" padded to 50, the 8-character key and the modes
        ' 010010010010, all encrypted.
        Assert.Equal("(local)".PadRight(50) & "PASSWORD" & "010010010010", cls.DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicSvr.key"))(0)))
        frm.Close()
    End Sub

End Class
