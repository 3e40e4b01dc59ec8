''' <summary>
''' Tests the AutSnc form against a seeded BDAut.AutLicencias table. Detras_de_la_clave builds a
''' form and calls its setup steps by name, skipping the password prompt, so each test starts from
''' the state after login. The tests then check the license totals, the lookup by license and by
''' computer number, and saving an SNC key.
''' </summary>
Public Class Pruebas006_AutSnc

    ''' <summary>
    ''' Form1 detrás de la clave del personal: deja lo que su Load deja después de la clave
    ''' (la cadena de conexión con el servidor fijo, campos limpios, bload en False y los totales).
    ''' </summary>
    Private Function Detras_de_la_clave() As AutSnc.Form1
        Preparar()
        ' Three rows have LicPc 000000 and a fourth repeats license 000001 with LicPc 111111. Of
        ' the three 000000 rows, two carry an SNC key and one has NULL; the totals and lookup
        ' tests rely on this.
        Sql("BDAut", "DELETE FROM AutLicencias;" &
            "INSERT INTO AutLicencias (AutLicencias_Cve, AutLicencias_Lic, AutLicencias_LicPc, AutLicencias_NombreFiscal, AutLicencias_NombreComercial, AutLicencias_ComputerNumber, AutLicencias_NumPos, AutLicencias_NumRem, AutLicencias_Snc) VALUES " &
            "('000001000000', '000001', '000000', 'Alfa SA', 'Alfa', '1-00012', '3', '2', 'SNC-1')," &
            "('000002000000', '000002', '000000', 'Beta SA', 'Beta', '1-00012', '1', '0', 'SNC-2')," &
            "('000003000000', '000003', '000000', 'Gama SA', 'Gama', '1-00034', '0', '0', NULL)," &
            "('000001111111', '000001', '111111', 'Alfa SA', 'Alfa', '1-00012', '3', '2', 'SNC-X')")
        Dim frm As New AutSnc.Form1
        ' Built from the form's own strSvrSql and strPswSie values rather than from test values.
        Asignar(frm, "strCnnBDAut", "Data Source=" & CStr(Campo(frm, "strSvrSql")) & ";User ID=sa;Password=" & CStr(Campo(frm, "strPswSie")) & ";Initial Catalog=BDAut;POOLING=FALSE")
        Llamar(frm, "Inicializar_Clave")
        Llamar(frm, "Inicializar_Campos")
        Asignar(frm, "bload", False)
        frm.txtCn.Text = ""
        Llamar(frm, "Calcular_Licencias")
        Return frm
    End Function

    <Fact>
    Public Sub Clave_invalida_cierra()
        Preparar()
        ' Closing the password dialog without entering anything drives the invalid-password path.
        AlDialogo = Sub(dlg) dlg.Close()
        Dim frm = Abrir(New AutSnc.Form1)
        Vio("Contraseña inválida")
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Totales_de_licencias_sin_PC_y_con_clave_SNC()
        Dim frm = Detras_de_la_clave()
        ' Only the LicPc 000000 rows count: 3 in total, 2 with an SNC key, and 2 / 3 = 66.7
        ' percent at one decimal.
        Assert.Equal("3", frm.lblTot.Text)
        Assert.Equal("2", frm.lblConLic.Text)
        Assert.Equal("66.7", frm.lblPorc.Text)
    End Sub

    <Fact>
    Public Sub Licencia_se_consulta_y_su_clave_SNC_se_graba()
        Dim frm = Detras_de_la_clave()
        frm.txtLicSie.Text = "000009"
        Assert.Equal("La licencia no existe...", frm.ErrorProv.GetError(frm.txtLicSie))
        Pulsar(frm.tbaPrincipal, 2)
        frm.txtLicSie.Text = "000003"
        Assert.Equal("Gama SA", frm.lblNomFis.Text)
        Assert.Equal("Gama", frm.lblNomCom.Text)
        Assert.Equal("1-00034", frm.lblCn.Text)
        Assert.Equal("0", frm.lblPos.Text)
        Assert.Equal("", frm.txtCveSnc.Text)
        Assert.True(frm.txtCveSnc.Enabled)
        frm.txtCveSnc.Text = "SNC-3"
        Pulsar(frm.tbaPrincipal, 4)
        ' Saving writes the key to row 000003000000 and recounts, so the with-key total goes from
        ' 2 to 3; the form's fields are then cleared.
        Assert.Equal("SNC-3", Sql("BDAut", "SELECT AutLicencias_Snc FROM AutLicencias WHERE AutLicencias_Cve = '000003000000'"))
        Assert.Equal("3", frm.lblConLic.Text)
        Assert.Equal("", frm.txtLicSie.Text)
        Assert.Equal("", frm.lblNomFis.Text)
    End Sub

    <Fact>
    Public Sub Computer_number_lista_sus_licencias_y_el_doble_click_elige_una()
        Dim frm = Detras_de_la_clave()
        frm.txtCn.Text = "00099"
        Assert.Equal("El computer number no existe...", frm.ErrorProv.GetError(frm.txtCn))
        frm.txtCn.Text = "00012"
        Assert.Equal("", frm.ErrorProv.GetError(frm.txtCn))
        Dim dav = DirectCast(Campo(frm, "davCdx"), DataView)
        ' Computer number 00012 matches the '1-00012' rows: license 000001 under both LicPc
        ' values, plus 000002. The duplicate is therefore expected.
        Assert.Equal({"000001", "000001", "000002"}, dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aLicSie"))).OrderBy(Function(s) s).ToArray())
        Llamar(frm, "grdCdx_DoubleClick", frm.grdCdx, EventArgs.Empty)
        ' Compared against whichever row is current, so the test does not fix which row the double
        ' click picks.
        Assert.Equal(CStr(dav(frm.grdCdx.CurrentRowIndex)("aLicSie")), frm.txtLicSie.Text)
    End Sub

End Class
