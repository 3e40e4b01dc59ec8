''' <summary>
''' Covers two small programs. Arrancar_VerKey seeds SegLicencias and runs VerKey's Main with key
''' arguments. It hands the company picker to the caller's action and records the label text of
''' every other dialog; the tests then read the chosen company from VerKey.Module1. The RalteNia
''' tests copy the test's RalteNia assembly to where its form reads a version. They then open the
''' authorized-systems form from a bad license file or from Module1 fields set directly.
''' </summary>
Public Class Pruebas009_010_VerKey_RalteNia

    ''' <summary>Fija la unidad (/v) antes de que el método de prueba toque Module1, cuyas rutas salen de CurDir.</summary>
    Public Sub New()
        Preparar()
    End Sub

    ''' <summary>Corre el arranque de VerKey con las empresas dadas; anota los mensajes de los diálogos de clave.</summary>
    Private Function Arrancar_VerKey(ByVal strEmpresas As String, ByVal alegir As Action(Of VerKey.frmSS_AutorizarEmpresa)) As List(Of String)
        Preparar()
        Guardar_servidor("localhost", "010010", "010010")
        ' The caller's SQL follows the DELETE, so an empty string leaves the table empty.
        Sql("BDSeg", "DELETE FROM SegLicencias;" & strEmpresas)
        Dim claves As New List(Of String)
        AlDialogo = Sub(dlg)
                        If TypeOf dlg Is VerKey.frmSS_AutorizarEmpresa Then
                            ' alegir may be Nothing when a single company needs no choice.
                            alegir?.Invoke(DirectCast(dlg, VerKey.frmSS_AutorizarEmpresa))
                        Else
                            ' Find with True also searches nested controls, and the (0) expects
                            ' the label to exist.
                            Dim lbl As Control = dlg.Controls.Find("lblAutorizacion", True)(0)
                            ' Mono draws no text in a label whose line does not fit its height.
                            claves.Add(dlg.GetType().Name & ": " & lbl.Text & If(TextRenderer.MeasureText(lbl.Text, lbl.Font).Height > lbl.Height, " (no cabe)", ""))
                            dlg.Close()
                        End If
                    End Sub
        ' The key dialogs are expected to show both arguments joined by a space.
        VerKey.Principal.Main({"Clave", "123-456"})
        Return claves
    End Function

    <Fact>
    Public Sub VerKey_sin_empresas_avisa_y_termina()
        Dim claves = Arrancar_VerKey("", Nothing)
        Vio("No hay empresas dadas de alta en el sistema")
        Assert.True(VerKey.Module1.modError)
        Assert.Empty(claves)
        ' With no company the run must end cleanly: modError set, no key dialog and no exception
        ' message.
        Assert.DoesNotContain(Mensajes, Function(m) m.Contains("Excepción"))
    End Sub

    <Fact>
    Public Sub VerKey_una_empresa_se_toma_sola_y_se_muestra_la_clave()
        Dim claves = Arrancar_VerKey("INSERT INTO SegLicencias VALUES ('000123', 'Fiscal Uno', 'C1', 'Uno')", Nothing)
        Assert.Equal("000123", VerKey.Module1.modClaveLicencia)
        Assert.Equal("Fiscal Uno", VerKey.Module1.modNombreEmpresa)
        Assert.Equal("C1", VerKey.Module1.modCodigo)
        ' Two key dialogs, one of each form type, are expected in this order, and both labels must
        ' fit; a " (no cabe)" suffix would break the match.
        Assert.Equal({"frmKey_Clave: Clave 123-456", "frmKey_Clave1: Clave 123-456"}, claves.ToArray())
    End Sub

    <Fact>
    Public Sub VerKey_con_varias_empresas_se_elige_en_la_lista()
        Dim intFilas As Integer = 0
        Arrancar_VerKey("INSERT INTO SegLicencias VALUES ('000123', 'Fiscal Uno', 'C1', 'Uno'), ('000456', 'Fiscal Dos', 'C2', 'Dos')",
                        Sub(frm)
                            intFilas = DirectCast(frm.grdLicencias.DataSource, DataTable).Rows.Count
                            ' Row 1 is the second inserted company, 000456, which the Module1
                            ' fields must then reflect.
                            frm.grdLicencias.CurrentRowIndex = 1
                            frm.btnAceptar.PerformClick()
                        End Sub)
        Assert.Equal(2, intFilas)
        Assert.Equal("000456", VerKey.Module1.modClaveLicencia)
        Assert.Equal("Fiscal Dos", VerKey.Module1.modNombreEmpresa)
        Assert.Equal("C2", VerKey.Module1.modCodigo)
    End Sub

    ''' <summary>Pone el programa construido donde su Load lee la versión.</summary>
    Private Sub Instalar_RalteNia()
        Directory.CreateDirectory(Archivo("pf/Utilerias SIERRA/Autorizar Licencia"))
        ' Copies the test's referenced RalteNia assembly under the expected name, so the version
        ' shown equals that assembly's version.
        File.Copy(GetType(RalteNia.frmKey_SistemasAutorizados).Assembly.Location, Archivo("pf/Utilerias SIERRA/Autorizar Licencia/RalteNia.Exe"))
    End Sub

    <Fact>
    Public Sub RalteNia_sin_licencia_valida_muestra_los_datos_vacios()
        Preparar("WinLic", "SierraLics")
        Instalar_RalteNia()
        ' Unreadable key content must leave the company label and modAutorizaciones empty instead
        ' of failing.
        File.WriteAllText(Archivo("WinLic/SS000000.key"), "no es una licencia")
        Dim strEmpresa As String = Nothing
        AlDialogo = Sub(dlg)
                        strEmpresa = DirectCast(dlg, RalteNia.frmKey_SistemasAutorizados).lblEmpresa.Text
                        dlg.Close()
                    End Sub
        RalteNia.Principal.Main()
        Assert.Equal("", strEmpresa)
        Assert.Equal("", RalteNia.Module1.modAutorizaciones)
    End Sub

    <Fact>
    Public Sub RalteNia_marca_los_sistemas_y_opciones_autorizados()
        Preparar()
        Instalar_RalteNia()
        ' Detrás de la lectura de la licencia: lo que dejaría.
        RalteNia.Module1.modNombreEmpresa = "Empresa Uno"
        RalteNia.Module1.modClaveLicencia = "000123"
        RalteNia.Module1.modLicPc = "014145"
        ' 25 characters with only the first and last set; the form is expected to check CNT and
        ' Cmd and leave CHP and Adm clear.
        RalteNia.Module1.modAutorizaciones = "1" & StrDup(23, "0") & "1"
        RalteNia.Module1.mVecAutPdv = "01"
        RalteNia.Module1.mPosAut = "3"
        ' mintCnx 1 is expected to become SelectedIndex 1 of cmbCnx.
        RalteNia.Module1.mintCnx = 1
        Dim frm = Abrir(New RalteNia.frmKey_SistemasAutorizados)
        Assert.Equal("Empresa Uno", frm.lblEmpresa.Text)
        Assert.Equal("000123", frm.lblLicencia.Text)
        Assert.Equal("014145", frm.lblLicPc2.Text)
        Assert.Equal("3", frm.lblPos.Text)
        Assert.Equal(1, frm.cmbCnx.SelectedIndex)
        Assert.True(frm.chkCNT.Checked)
        Assert.True(frm.chkPOS.Checked)
        Assert.False(frm.chkCHP.Checked)
        Assert.False(frm.chkAdm.Checked)
        Assert.True(frm.chkCmd.Checked)
        Assert.Equal(GetType(RalteNia.frmKey_SistemasAutorizados).Assembly.GetName().Version.ToString(), frm.lblVer.Text)
        frm.Close()
    End Sub

End Class
