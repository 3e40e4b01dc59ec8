''' <summary>
''' Runs the AutKey program against the BDAut, BDSeg, BDOpe and BDCxc catalogs. Each test resets the
''' drive with Preparar, seeds tables through Sql, then opens a form with Abrir or starts Main, and
''' reads results from the form's private fields and from AutKey.Module1's shared variables. Any
''' dialog shown along the way is answered by AlDialogo, so that callback must be set before the
''' action that opens the dialog. Module1 keeps its values between tests, so each test sets the
''' connection strings and values it relies on.
''' </summary>
Public Class Pruebas001_AutKey

    ''' <summary>
    ''' A connection string is this prefix plus a catalog name; the startup test expects Main to
    ''' rebuild the BDOpe string with the password part emptied.
    ''' </summary>
    Private Const Cnn As String = "Data Source=localhost;User ID=sa;Password=x;Initial Catalog="

    ''' <summary>Licencias de BDAut: activas con licencia de PC (A, B, C), una inactiva y una sin PC.</summary>
    Private Sub Cargar_licencias()
        ' Licences 000001, 000002, 000003 and 000006 are active with a nonzero PC licence, 000004
        ' is inactive (status '0') and 000005 has PC licence 000000, so the form should list only
        ' the first four; zones, groups, days, periods and balances are chosen so each filter
        ' removes a different subset.
        Sql("BDAut", "DELETE FROM AutLicencias;" &
            "INSERT INTO AutLicencias (AutLicencias_Cve, AutLicencias_Lic, AutLicencias_LicPc, AutLicencias_LicCon, AutLicencias_NombreFiscal, AutLicencias_Codigo, AutLicencias_Fecha, AutLicencias_Zona, AutLicencias_Grupo, AutLicencias_Dias, AutLicencias_Periodo, AutLicencias_Saldo, AutLicencias_Status) VALUES " &
            "('000001111111', '000001', '111111', '100012', 'Alfa', 'CA', '2026-01-15', 'NORTE', 'G1', 30, 1, 0, '1')," &
            "('000002222222', '000002', '222222', '100034', 'Beta', 'CB', '2026-02-15', 'NOROESTE', 'G2', 5, 2, 0, '1')," &
            "('000003333333', '000003', '333333', '100056', 'Gama', 'CC', '2026-03-15', 'SUR', 'H1', 90, 3, 250, '1')," &
            "('000004444444', '000004', '444444', '100078', 'Delta', 'CD', '2026-04-15', 'NORTE', 'G1', 30, 1, 0, '0')," &
            "('000005000000', '000005', '000000', '100090', 'Epsilon', 'CE', '2026-05-15', 'NORTE', 'G1', 30, 1, 0, '1')," &
            "('000006666666', '000006', '666666', '100078', 'Zeta', 'CZ', '2026-06-15', 'ESTE', 'K1', 60, 4, 0, '1')")
        ' The form reads these module strings when it loads, so they are set after the tables are
        ' filled; Main replaces them with strings built from the saved server.
        AutKey.Module1.modstrCnnBDAUT = Cnn & "BDAut"
        AutKey.Module1.modstrCnnBDCxc = Cnn & "BDCxc"
        AutKey.Module1.modstrCnnBDOpe = Cnn & "BDOpe"
    End Sub

    ''' <summary>
    ''' Sorted so that assertions do not depend on the DataView's row order.
    ''' </summary>
    Private Function Licencias(ByVal frm As AutKey.frmAut_ConsultarLicencias) As String()
        Dim dav = DirectCast(Campo(frm, "davLicencias"), DataView)
        Return dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aLic"))).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub Arranque_conecta_al_servidor_guardado_pide_acceso_y_abre_la_consulta()
        Preparar("SierraDocs")
        ' A 50-character server name, an 8-character key field and two six-digit mode strings,
        ' which Main reads to pick the server.
        Guardar_servidor("localhost", "010010", "010010")
        Sql("BDSeg", "DELETE FROM SegUsuarios; INSERT INTO SegUsuarios VALUES ('7', '1', 'Ana', 'Admin', 'secreto', '1', '111')")
        Cargar_licencias()
        Dim intFilas As Integer = -1
        ' Main shows the access form first and then the consultation form; the else branch takes
        ' any dialog other than access to be the consultation, and intFilas stays -1 if it never
        ' opens.
        AlDialogo = Sub(dlg)
                        If TypeOf dlg Is AutKey.frmSeg_Acceso Then
                            Dim acceso = DirectCast(dlg, AutKey.frmSeg_Acceso)
                            acceso.cintClaveUsuario.Text = "7"
                            acceso.cstrPassword.Text = "secreto"
                            acceso.btnAceptar.PerformClick()
                        Else
                            intFilas = Licencias(DirectCast(dlg, AutKey.frmAut_ConsultarLicencias)).Length
                            dlg.Close()
                        End If
                    End Sub
        AutKey.Principal.Main()
        Assert.True(AutKey.Module1.modPassword)
        Assert.Equal("Ana", AutKey.Module1.modNombreUsuarioAcceso)
        Assert.Equal(Cnn.Replace("Password=x", "Password=") & "BDOpe", AutKey.Module1.modstrCnnBDOpe)
        Assert.Equal(4, intFilas)
    End Sub

    <Fact>
    Public Sub Acceso_con_clave_mala_la_borra_y_usuario_no_numerico_se_marca()
        Preparar()
        AutKey.Module1.modstrCnnBDSEG = Cnn & "BDSeg"
        ' User 8 has a NULL password, which is expected to be reported as a read error rather than
        ' as a wrong password.
        Sql("BDSeg", "DELETE FROM SegUsuarios; INSERT INTO SegUsuarios VALUES ('7', '1', 'Ana', 'Admin', 'secreto', '1', '111'), ('8', '1', 'Beto', 'Aux', NULL, '1', '111')")
        Dim acceso = Abrir(New AutKey.frmSeg_Acceso)
        acceso.cintClaveUsuario.Text = "x7"
        acceso.btnAceptar.PerformClick()
        Assert.Equal("Sólo números", acceso.ErrorProv.GetError(acceso.cintClaveUsuario))
        acceso.cintClaveUsuario.Text = "8"
        acceso.btnAceptar.PerformClick()
        Vio("Error al leer registro")
        Assert.False(AutKey.Module1.modPassword)
        acceso.cintClaveUsuario.Text = "7"
        acceso.cstrPassword.Text = "mala"
        acceso.btnAceptar.PerformClick()
        Vio("Clave de acceso inválida ")
        Assert.Equal("", acceso.cstrPassword.Text)
        Assert.False(AutKey.Module1.modPassword)
        ' Two more wrong passwords reach the limit: a message containing "3 intentos" is shown and
        ' the form closes or hides itself.
        acceso.cstrPassword.Text = "mala"
        acceso.btnAceptar.PerformClick()
        acceso.cstrPassword.Text = "mala"
        acceso.btnAceptar.PerformClick()
        Vio("3 intentos")
        Assert.True(acceso.IsDisposed OrElse Not acceso.Visible)
    End Sub

    <Fact>
    Public Sub Consulta_filtra_cuenta_e_inserta_la_licencia_elegida()
        Preparar()
        Cargar_licencias()
        Dim frm = Abrir(New AutKey.frmAut_ConsultarLicencias)
        Assert.Equal({"000001", "000002", "000003", "000006"}, Licencias(frm))
        Assert.Equal("4", frm.lblTot.Text)
        ' Setting Text applies the filter at once, and filters stack: group G2 then narrows the
        ' NOR result (NORTE and NOROESTE) to 000002.
        frm.txtZon.Text = "NOR"
        Assert.Equal({"000001", "000002"}, Licencias(frm))
        frm.txtGpo.Text = "G2"
        Assert.Equal({"000002"}, Licencias(frm))
        ' Button 6 clears every filter, so the total goes back to 4.
        Pulsar(frm.tbaPrincipal, 6)
        Assert.Equal("4", frm.lblTot.Text)
        ' Days > 10 drops 000002 (5 days) and keeps 30, 90 and 60; period index 1 then keeps only
        ' 000001, the one row left with period 1.
        frm.cmbSigno.SelectedItem = ">"
        frm.ctxtDias.Text = "10"
        Assert.Equal({"000001", "000003", "000006"}, Licencias(frm))
        frm.cmbPer.SelectedIndex = 1
        Assert.Equal({"000001"}, Licencias(frm))
        Pulsar(frm.tbaPrincipal, 6)
        ' Non-numeric balance text becomes 0.00 both when the sign changes and on Enter; >= 0
        ' keeps all four rows, and >= 100 later keeps only 000003 (250).
        frm.txtSal.Text = "abc"
        frm.cmbSignoS.SelectedItem = ">="
        Assert.Equal("0.00", frm.txtSal.Text)
        frm.txtSal.Text = "abc"
        Llamar(frm, "txtSal_KeyDown", frm.txtSal, New KeyEventArgs(Keys.Enter))
        Assert.Equal("0.00", frm.txtSal.Text)
        Assert.Equal(4, Licencias(frm).Length)
        frm.txtSal.Text = "100"
        Llamar(frm, "txtSal_KeyDown", frm.txtSal, New KeyEventArgs(Keys.Enter))
        Assert.Equal({"000003"}, Licencias(frm))
        ' Button 2 copies the selected row into Module1 (key, connection licence, name, code,
        ' date) and closes the form.
        Pulsar(frm.tbaPrincipal, 2)
        Assert.Equal("000003333333", AutKey.Module1.modClaveLicencia)
        Assert.Equal("100056", AutKey.Module1.modLicCon)
        Assert.Equal("Gama", AutKey.Module1.modNombreEmpresa)
        Assert.Equal("CC", AutKey.Module1.modCodigo)
        Assert.Equal(New Date(2026, 3, 15), AutKey.Module1.modFec)
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Filtro_sin_licencias_deja_la_lista_vacia_y_el_siguiente_vuelve_a_listar()
        Preparar()
        Cargar_licencias()
        Dim frm = Abrir(New AutKey.frmAut_ConsultarLicencias)
        ' With no matching zone the grid is empty, cannot take focus, and its click handlers must
        ' neither throw nor close the form.
        frm.txtZon.Text = "XYZ"
        Assert.Empty(Licencias(frm))
        Assert.False(frm.grdLicencias.CanFocus)
        Llamar(frm, "grdLicencias_Click", frm.grdLicencias, EventArgs.Empty)
        Llamar(frm, "grdLicencias_DoubleClick", frm.grdLicencias, EventArgs.Empty)
        Assert.True(frm.Visible)
        frm.txtZon.Text = "NOR"
        Assert.Equal({"000001", "000002"}, Licencias(frm))
        Assert.Equal("2", frm.lblTot.Text)
        Assert.True(frm.grdLicencias.CanFocus)
        Dim dav = DirectCast(Campo(frm, "davLicencias"), DataView)
        ' The grid row of 000002 is taken from the DataView order, which the test does not fix.
        frm.grdLicencias.CurrentRowIndex = If(CStr(dav(0)("aLic")) = "000002", 0, 1)
        Llamar(frm, "grdLicencias_DoubleClick", frm.grdLicencias, EventArgs.Empty)
        Assert.Equal("000002222222", AutKey.Module1.modClaveLicencia)
    End Sub

    <Fact>
    Public Sub Calcular_saldos_da_el_saldo_vencido_de_cada_cliente()
        Preparar()
        Cargar_licencias()
        Dim strHoy As String = Format(Today, "yyyyMMdd")
        Dim strAyer As String = Format(Today.AddDays(-1), "yyyyMMdd")
        Dim strMañana As String = Format(Today.AddDays(1), "yyyyMMdd")
        ' Client codes 00012, 00034 and 00078 equal the last five digits of the LicCon of 000001,
        ' 000002 and 000006.
        Sql("BDOpe", "DELETE FROM OpeCli; INSERT INTO OpeCli VALUES ('00012', 'Alfa'), ('00034', 'Beta'), ('00078', 'Zeta')")
        ' Traced: 00012 owes 1500 due yesterday minus 400 paid today = 1100, ignoring the 700 due
        ' tomorrow and the 900 dated tomorrow; 00034 gives 1500 - 1800 = -300, expected as 0;
        ' 00056 is not in OpeCli, so 000003 keeps 250.
        Sql("BDCxc", "DELETE FROM CxcDocumentos; INSERT INTO CxcDocumentos VALUES " &
            "('00012', 1500, 0, '" & strAyer & "', '" & strAyer & "'), ('00012', 700, 0, '" & strMañana & "', '" & strHoy & "')," &
            "('00012', 0, 400, '', '" & strHoy & "'), ('00012', 0, 900, '', '" & strMañana & "')," &
            "('00034', 1500, 0, '" & strAyer & "', '" & strAyer & "'), ('00034', 0, 1800, '', '" & strHoy & "')," &
            "('00056', 5000, 0, '" & strAyer & "', '" & strAyer & "'), ('00078', 700, 0, '" & strAyer & "', '" & strAyer & "')")
        Dim frm = Abrir(New AutKey.frmAut_ConsultarLicencias)
        ' Button 8 runs while only SUR is listed, yet the other licences get balances too, so the
        ' calculation covers rows outside the filter.
        frm.txtZon.Text = "SUR"
        Pulsar(frm.tbaPrincipal, 8)
        frm.txtZon.Text = ""
        Dim dav = DirectCast(Campo(frm, "davLicencias"), DataView)
        Dim saldos = dav.Cast(Of DataRowView).ToDictionary(Function(r) CStr(r("aLic")), Function(r) CDec(r("aSal")))
        Assert.Equal(1100D, saldos("000001"))
        Assert.Equal(0D, saldos("000002"))
        Assert.Equal(250D, saldos("000003"))
        Assert.Equal(700D, saldos("000006"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Imprimir_da_el_reporte_de_las_licencias_filtradas()
        Preparar()
        Cargar_licencias()
        Dim frm = Abrir(New AutKey.frmAut_ConsultarLicencias)
        frm.txtZon.Text = "NOR"
        Dim intPaginas As Integer = 0
        Dim intRenglones As Integer = 0
        ' Prints the report by hand, BeginPrint then PrintPage onto an 850 x 1100 bitmap with 50
        ' margins, and records the page count and row counter before closing it.
        AlDialogo = Sub(dlg)
                        Dim rep = DirectCast(dlg, AutKey.frmAut_ImpReportes)
                        Dim hoja As New Bitmap(850, 1100)
                        Dim e As New Printing.PrintPageEventArgs(Graphics.FromImage(hoja), New Rectangle(50, 50, 750, 1000), New Rectangle(0, 0, 850, 1100), Nothing)
                        Llamar(rep, "docReporte_BeginPrint", rep.docReporte, New Printing.PrintEventArgs)
                        Llamar(rep, "docReporte_PrintPage", rep.docReporte, e)
                        intPaginas = If(e.HasMorePages, 2, 1)
                        intRenglones = CInt(Campo(rep, "intRenglon"))
                        rep.Close()
                    End Sub
        Pulsar(frm.tbaPrincipal, 4)
        Assert.Equal(1, AutKey.Module1.modRep)
        Assert.Equal("Todos", AutKey.Module1.modPer)
        Assert.Equal(2, AutKey.Module1.modDataView.Count)
        Assert.Equal(1, intPaginas)
        Assert.Equal(2, intRenglones)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Registra_seguridad_graba_el_registro_en_BDSeg()
        Preparar()
        AutKey.Module1.modstrCnnBDSEG = Cnn & "BDSeg"
        AutKey.Module1.modClaveUsuarioAcceso = "7"
        AutKey.Module1.modNombreUsuarioAcceso = "Ana"
        AutKey.Module1.strTipo = "C"
        ' A fresh GUID makes the activity unique, so the SELECT finds only the row written here.
        AutKey.Module1.strActividad = "Consulta de licencias " & Guid.NewGuid().ToString()
        AutKey.Module1.Registra_seguridad()
        Assert.Equal("7|Ana|C|" & Format(Today, "yyyyMMdd"), Sql("BDSeg", "SELECT SegSeguridad_ClaveUsuario || '|' || SegSeguridad_NombreUsuario || '|' || SegSeguridad_Tipo || '|' || SegSeguridad_Fecha FROM SegSeguridad WHERE SegSeguridad_Actividad = '" & AutKey.Module1.strActividad & "'"))
    End Sub

End Class
