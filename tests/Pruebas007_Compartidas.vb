''' <summary>
''' Covers helpers used by several programs: the EncDecMD5 round trip, writing the ss.dat record
''' once and reusing it, the PC license taken from the first network adapter, and the digits-only
''' text box. Results are read from the NomSvr.Module1 fields that the calls leave set.
''' </summary>
Public Class Pruebas007_Compartidas

    <Fact>
    Public Sub EncDecMD5_devuelve_el_registro_exacto_y_rechaza_texto_ajeno()
        Dim cls As New NomSvr.EncDecMD5
        ' A fixed-width record: the server name padded to 50 characters, followed by an
        ' eight-character password field.
        Dim strRegistro As String = "(local)".PadRight(50) & "PSW     "
        Dim strCifrado As String = cls.EncryptPassword(strRegistro)
        ' The cipher must fit on one line, because ss.dat and LicSvr.key are read back with
        ' ReadAllLines(...)(0).
        Assert.DoesNotContain(vbLf, strCifrado)
        Assert.NotEqual(strRegistro, strCifrado)
        Assert.Equal(strRegistro, cls.DecryptPassword(strCifrado))
        ' Decrypting text that EncryptPassword did not produce must throw rather than return
        ' garbage.
        Assert.ThrowsAny(Of Exception)(Function() cls.DecryptPassword("hola"))
        Assert.ThrowsAny(Of Exception)(Function() cls.DecryptPassword("SGTjwV7gO13ssYLuPKTyMDY="))
    End Sub

    <Fact>
    Public Sub ssdat_se_escribe_una_vez_y_conserva_su_fecha()
        Preparar("pf/Utilerias Sierra/Utilerias de Base de Datos SQL")
        Dim cls As New NomSvr.claseInstalarSS
        cls.Instalar_PswSS()
        Assert.Equal("<clave>", NomSvr.Module1.mPswUsr)
        Assert.Equal(Today, CDate(NomSvr.Module1.mFecVal))
        Dim strSsDat As String = Archivo("pf/Utilerias Sierra/Utilerias de Base de Datos SQL/ss.dat")
        Dim enc As New NomSvr.EncDecMD5
        ' Keeps the first 64 characters of the decrypted record and replaces the tail with a
        ' different date. The second call must then report that date, which proves it reads the
        ' existing file instead of rewriting it.
        File.WriteAllText(strSsDat, enc.EncryptPassword(enc.DecryptPassword(File.ReadAllLines(strSsDat)(0)).Substring(0, 64) & "2099-01-01"))
        cls.Instalar_PswSS()
        Assert.Equal("2099-01-01", NomSvr.Module1.mFecVal)
    End Sub

    <Fact>
    Public Sub Sin_carpeta_de_utilerias_no_hay_ssdat_ni_clave()
        Preparar()
        Dim cls As New NomSvr.claseInstalarSS
        cls.Instalar_PswSS()
        Assert.Equal("", NomSvr.Module1.mPswUsr)
        Assert.False(File.Exists(Archivo("pf/Utilerias Sierra/Utilerias de Base de Datos SQL/ss.dat")))
    End Sub

    <Fact>
    Public Sub CalcularLicPc_da_la_licencia_del_primer_adaptador()
        Dim cls As New NomSvr.claseCalcularLicPc
        cls.Calcular_LicPc()
        Assert.Equal(Pruebas003_004_LicenciaPc.LicenciasEsperadas()(0), NomSvr.Module1.mMac)
    End Sub

    <Fact>
    Public Sub TextBoxEntero_solo_acepta_digitos()
        Dim txt As New AutKey.ControlTextBoxEntero.clase_TextBoxEntero
        Dim eLetra As New KeyPressEventArgs("a"c)
        Dim eDigito As New KeyPressEventArgs("7"c)
        ' ChrW(8) is Backspace, which must pass through so the user can still delete.
        Dim eBorrar As New KeyPressEventArgs(ChrW(8))
        Llamar(txt, "OnKeyPress", eLetra)
        Llamar(txt, "OnKeyPress", eDigito)
        Llamar(txt, "OnKeyPress", eBorrar)
        Assert.True(eLetra.Handled)
        Assert.False(eDigito.Handled)
        Assert.False(eBorrar.Handled)
    End Sub

End Class
