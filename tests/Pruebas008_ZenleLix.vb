''' <summary>
''' Exercises ZenleLix, a connection form that also lists the installed licenses. Arrancar seeds two
''' SierraLics keys, a stored localhost server and one SegLicencias row. Startup then builds the
''' BDSeg connection string from the stored server and fills cmbLic with both keys, appending the
''' commercial name where BDSeg has one. Choosing a license copies its key into WinLic, rewrites
''' LicSvr.key and refreshes the connection controls; the test calls these private steps one by one.
''' </summary>
Public Class Pruebas008_ZenleLix

    ''' <summary>Fija la unidad (/v) antes de que el método de prueba toque Module1, cuyas rutas salen de CurDir.</summary>
    Public Sub New()
        Preparar()
    End Sub

    Private Function Arrancar() As ZenleLix.Form1
        Preparar("SierraDocs/Imag", "SierraDocs/Red", "SierraLics", "pf/Utilerias Sierra/Utilerias de Base de Datos SQL")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        File.WriteAllText(Archivo("SierraDocs/Red/localhost"), "ico")
        File.WriteAllText(Archivo("SierraLics/SS000123.key"), "llave uno")
        File.WriteAllText(Archivo("SierraLics/SS000456.key"), "llave dos")
        Guardar_servidor("localhost", "010010", "010010")
        ' Only 000123 gets a row, yet the list must still include 000456.
        Sql("BDSeg", "DELETE FROM SegLicencias; INSERT INTO SegLicencias VALUES ('000123', 'Fiscal Uno', 'C1', 'Comercial Uno')")
        Return Abrir(New ZenleLix.Form1)
    End Function

    <Fact>
    Public Sub Arranque_lista_las_licencias_con_su_nombre_comercial()
        Dim frm = Arrancar()
        Vio("Licencia temporal")
        Vio("Ejecute Licencia Pc en Servidor")
        ' Built from the server stored by Guardar_servidor.
        Assert.Equal("Data Source=localhost;User ID=sa;Password=<clave>;Initial Catalog=BDSeg", ZenleLix.Module1.modstrCnnBDSEG)
        Assert.Equal("localhost", frm.sbaPrincipal.Panels(1).Text)
        Dim items = frm.cmbLic.Items.Cast(Of String).OrderBy(Function(s) s).ToArray()
        Assert.Equal(2, items.Length)
        Assert.StartsWith("000123", items(0))
        ' Entries begin with the license number and end with a dash, two spaces and the commercial
        ' name from SegLicencias.
        Assert.EndsWith("-  Comercial Uno", items(0))
        Assert.StartsWith("000456", items(1))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Arranque_sin_licencias_deja_la_lista_vacia()
        Preparar("SierraDocs", "SierraLics", "pf/Utilerias Sierra/Utilerias de Base de Datos SQL")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        ' With no stored server and no keys, the form still opens visible with an empty list.
        File.WriteAllText(Archivo("SierraDocs/SqlServer.txt"), "")
        Dim frm = Abrir(New ZenleLix.Form1)
        Assert.Empty(frm.cmbLic.Items)
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Elegir_licencia_la_instala_y_reescribe_LicSvr()
        Dim frm = Arrancar()
        ' Stored again with a different first access field before choosing, so the test can see
        ' that LicSvr.key gets rewritten.
        Guardar_servidor("localhost", "010110", "010010")
        Dim intI As Integer = frm.cmbLic.Items.Cast(Of String).ToList().FindIndex(Function(s) s.StartsWith("000456"))
        frm.cmbLic.SelectedIndex = intI
        ' Detrás de la lectura de la llave (Leer_ConexionAut), que dejaría sus modos permitidos:
        ZenleLix.Module1.modAccBD2 = "010110"
        Llamar(frm, "Copia_SierraLicsSS_WinLic00")
        Llamar(frm, "Grabar_conexionAutLicSvr")
        Llamar(frm, "Define_conexion")
        Llamar(frm, "Exhibe_modSvrSql")
        Llamar(frm, "Autorizar_Cnx")
        Assert.Equal("llave dos", File.ReadAllText(Archivo("WinLic/SS000000.key")))
        ' The decrypted record is the server padded to 50, then eight spaces, then the 010110
        ' field twice, even though the stored record had 010010 as its second field.
        Assert.Equal("localhost".PadRight(50) & Space(8) & "010110" & "010110", New NomSvr.EncDecMD5().DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicSvr.key"))(0)))
        Assert.True(frm.radRed.Enabled)
        ' Autorizar_Cnx is expected to enable Red and also select it and fill in the server.
        Assert.True(frm.radRed.Checked)
        Assert.Equal("localhost", frm.cmbRed.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Grabar_valida_guarda_y_cierra()
        Dim frm = Arrancar()
        ZenleLix.Module1.modAccBD2 = "010110"
        Llamar(frm, "Autorizar_Cnx")
        frm.radRed.Checked = True
        frm.cmbRed.SelectedItem = "localhost"
        Pulsar(frm.tbaPrincipal, 4)
        ' Saving on toolbar button 4 authorizes the server, closes the form and writes LicSvr.key.
        Vio("Servidor: localhost  " & vbCr & "AUTORIZADO")
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        Assert.StartsWith("localhost".PadRight(50), New NomSvr.EncDecMD5().DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicSvr.key"))(0)))
    End Sub

    <Fact>
    Public Sub ServLoc_sin_WinLic_abre_y_no_da_por_grabado_lo_que_no_grabo()
        Preparar()
        Dim frm = Abrir(New ZenleLix.ServLoc)
        Vio("Ejecute Licencia Pc en Servidor")
        ' WinLic is created only after the form has opened, so the authorize press must still
        ' fail: no "Autorizado..." message, the form stays open, modErr is set and no SvrLoc file
        ' appears.
        Directory.CreateDirectory(Archivo("WinLic"))
        frm.txtLoc.Text = "localhost"
        Pulsar(frm.tbaPrincipal, 2)
        Assert.DoesNotContain(Mensajes, Function(m) m.StartsWith("Autorizado..."))
        Assert.True(frm.Visible)
        Assert.True(ZenleLix.Module1.modErr)
        Assert.False(File.Exists(Archivo("WinLic/SvrLoc")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Local_autoriza_en_Loc_el_combo_lo_lista_e_Info_abre_su_ventana()
        Dim frm = Arrancar()
        ' Arrancar here does not create sierra.ico, so the test writes it before authorizing in
        ' Loc.
        File.WriteAllText(Archivo("SierraDocs/Imag/sierra.ico"), "ico")
        AlDialogo = Sub(dlg)
                        Dim loc = DirectCast(dlg, ZenleLix.Loc)
                        loc.txtLoc.Text = "(local)"
                        Pulsar(loc.tbaPrincipal, 2)
                        loc.Close()
                    End Sub
        frm.cmLoc.PerformClick()
        Assert.True(File.Exists(Archivo("SierraDocs/Loc/(local)")))
        Assert.Contains("(local)", frm.cmbLoc.Items.Cast(Of String))
        Assert.Equal({"Información de los tipos de conexión"}, Titulos_de_dialogos(Sub() Pulsar(frm.tbaPrincipal, 2)))
        frm.Close()
    End Sub

End Class
