''' <summary>
''' Drives the NomSvr connection form and its Loc, Erp and Red dialogs over a prepared folder tree.
''' Arrancar lays out SierraDocs, SierraLics, WinLic and the utilities folder, then opens the form;
''' startup writes ss.dat, reports a temporary license and leaves Red disabled. Red stays disabled
''' until Elegir_Red sets modAccBD2 and calls Autorizar_Cnx again. Authorizing a name in a dialog
''' creates a file under SierraDocs/Loc, Erp or Red, which the combos list; it fails while
''' SierraDocs/Imag/sierra.ico is absent. Deleting removes only the named file.
''' </summary>
Public Class Pruebas007_NomSvr

    ''' <summary>Fija la unidad (/v) antes de que el método de prueba toque Module1, cuyas rutas salen de CurDir.</summary>
    Public Sub New()
        Preparar()
    End Sub

    Private Function Arrancar() As NomSvr.Form1
        Preparar("SierraDocs/Imag", "SierraDocs/Red", "SierraLics", "WinLic", "pf/Utilerias Sierra/Utilerias de Base de Datos SQL")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        File.WriteAllText(Archivo("SierraDocs/Imag/sierra.ico"), "ico")
        ' localhost answers, while nadie.invalid never resolves because the .invalid top-level
        ' domain is reserved; the Red tests use one of each.
        File.WriteAllText(Archivo("SierraDocs/Red/localhost"), "ico")
        File.WriteAllText(Archivo("SierraDocs/Red/nadie.invalid"), "ico")
        Return Abrir(New NomSvr.Form1)
    End Function

    ''' <summary>Elige Red como lo permitiría una licencia de red (modAccBD2 "010110").</summary>
    Private Sub Elegir_Red(ByVal frm As NomSvr.Form1, ByVal strServidor As String)
        ' Set after startup, so the form's own license check has already run; Autorizar_Cnx reads
        ' the value again to enable radRed.
        NomSvr.Module1.modAccBD2 = "010110"
        Llamar(frm, "Autorizar_Cnx")
        Assert.True(frm.radRed.Enabled)
        frm.radRed.Checked = True
        frm.cmbRed.SelectedItem = strServidor
    End Sub

    <Fact>
    Public Sub Arranque_pasa_los_chequeos_y_rechaza_la_licencia()
        Dim frm = Arrancar()
        Assert.True(File.Exists(Archivo("pf/Utilerias Sierra/Utilerias de Base de Datos SQL/ss.dat")))
        Vio("Licencia temporal")
        ' Without the Sierra service the license is rejected: network mode stays off while local
        ' mode remains available.
        Assert.Equal("Servicio Sierra no disponible", NomSvr.Module1.mMsgLic)
        Assert.True(frm.radLoc.Enabled)
        Assert.False(frm.radRed.Enabled)
        Assert.True(Directory.Exists(Archivo("SierraDocs/Red")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Arranque_sin_ssdat_no_autoriza()
        Preparar("SierraDocs")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        Dim frm = Abrir(New NomSvr.Form1)
        Vio("No localizó el archivo ss.dat")
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Red_autorizado_se_guarda_y_se_muestra_al_volver_a_arrancar()
        Dim frm = Arrancar()
        Elegir_Red(frm, "localhost")
        Pulsar(frm.tbaPrincipal, 4)
        ' Message layout: the server, two spaces, CR, three spaces, then the verdict.
        Vio("localhost  " & vbCr & "   AUTORIZADO")
        frm.Close()
        Dim enc As New NomSvr.EncDecMD5
        ' LicSvr.key holds one encrypted line whose record starts with the server padded to 50
        ' characters, the same layout as ss.dat.
        Assert.StartsWith("localhost".PadRight(50), enc.DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicSvr.key"))(0)))
        ' A fresh form must restore Red and the server from LicSvr.key.
        Dim frm2 = Abrir(New NomSvr.Form1)
        Assert.True(frm2.radRed.Checked)
        Assert.Equal("localhost", frm2.cmbRed.Text)
        frm2.Close()
    End Sub

    <Fact>
    Public Sub Red_que_nadie_atiende_no_se_autoriza()
        Dim frm = Arrancar()
        Elegir_Red(frm, "nadie.invalid")
        Pulsar(frm.tbaPrincipal, 4)
        Vio("NO AUTORIZADO")
        Assert.False(File.Exists(Archivo("WinLic/LicSvr.key")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Loc_autoriza_borra_y_el_combo_se_recarga()
        Dim frm = Arrancar()
        AlDialogo = Sub(dlg)
                        Dim loc = DirectCast(dlg, NomSvr.Loc)
                        loc.txtLoc.Text = "(local)"
                        ' Hiding sierra.ico during the first accept makes it fail and restoring it
                        ' makes the second succeed, so each message appears once.
                        File.Move(Archivo("SierraDocs/Imag/sierra.ico"), Archivo("sierra.ico"))
                        Pulsar(loc.tbaPrincipal, 2)
                        File.Move(Archivo("sierra.ico"), Archivo("SierraDocs/Imag/sierra.ico"))
                        Pulsar(loc.tbaPrincipal, 2)
                        loc.Close()
                    End Sub
        frm.cmLoc.PerformClick()
        ' The three spaces before AUTORIZADO keep the second count from also matching the NO
        ' AUTORIZADO message.
        Assert.Equal(1, Mensajes.Where(Function(m) m.Contains("(local)  " & vbCr & "   NO AUTORIZADO")).Count)
        Assert.Equal(1, Mensajes.Where(Function(m) m.Contains("(local)  " & vbCr & "   AUTORIZADO")).Count)
        Assert.True(File.Exists(Archivo("SierraDocs/Loc/(local)")))
        Assert.Contains("(local)", frm.cmbLoc.Items.Cast(Of String))
        AlDialogo = Sub(dlg)
                        Dim loc = DirectCast(dlg, NomSvr.Loc)
                        loc.txtLoc.Text = "PC01:X"
                        Pulsar(loc.tbaPrincipal, 2)
                        ' A name containing a colon is rejected through the error provider.
                        Assert.NotEqual("", loc.ErrorProv.GetError(loc.txtLoc))
                        ' The reply shows the backslash as an underscore, NoHay_SQL, and deleting
                        ' an unknown name reports NO EXISTE.
                        loc.txtLoc.Text = "NoHay\SQL"
                        Pulsar(loc.tbaPrincipal, 4)
                        loc.txtLoc.Text = "(local)"
                        Pulsar(loc.tbaPrincipal, 4)
                        loc.Close()
                    End Sub
        frm.cmLoc.PerformClick()
        Vio("NoHay_SQL  " & vbCr & "NO EXISTE")
        Vio("(local)  " & vbCr & "BORRADO")
        ' Deleting the only entry also reloads the combo, which ends up empty.
        Assert.Empty(frm.cmbLoc.Items)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Erp_autoriza_el_combo_lo_lista_y_borra()
        Dim frm = Arrancar()
        AlDialogo = Sub(dlg)
                        Dim erp = DirectCast(dlg, NomSvr.Erp)
                        erp.txtErp.Text = "localhost"
                        File.Move(Archivo("SierraDocs/Imag/sierra.ico"), Archivo("sierra.ico"))
                        Pulsar(erp.tbaPrincipal, 2)
                        File.Move(Archivo("sierra.ico"), Archivo("SierraDocs/Imag/sierra.ico"))
                        Pulsar(erp.tbaPrincipal, 2)
                        erp.Close()
                    End Sub
        frm.cmErp.PerformClick()
        Vio("ERP localhost  " & vbCr & "   NO AUTORIZADO")
        Assert.True(File.Exists(Archivo("SierraDocs/Erp/localhost")))
        Assert.Contains("localhost", frm.cmbErp.Items.Cast(Of String))
        AlDialogo = Sub(dlg)
                        Dim erp = DirectCast(dlg, NomSvr.Erp)
                        erp.txtErp.Text = "localhost"
                        Pulsar(erp.tbaPrincipal, 4)
                        erp.Close()
                    End Sub
        frm.cmErp.PerformClick()
        Vio("localhost  " & vbCr & "BORRADO")
        Assert.False(File.Exists(Archivo("SierraDocs/Erp/localhost")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Red_autoriza_solo_con_su_marca_y_borra_solo_el_nombre_dado()
        Dim frm = Arrancar()
        Dim red As NomSvr.Red = Abrir(New NomSvr.Red)
        red.txtRed.Text = "127.0.0.1"
        File.Delete(Archivo("SierraDocs/Imag/sierra.ico"))
        Pulsar(red.tbaPrincipal, 2)
        Vio("127.0.0.1  " & vbCr & "   NO AUTORIZADO")
        Assert.False(NomSvr.Module1.modAlta)
        Assert.False(File.Exists(Archivo("SierraDocs/Red/127.0.0.1")))
        ' "*" is taken literally, not as a wildcard: it reports NO EXISTE and localhost survives.
        red.txtRed.Text = "*"
        Pulsar(red.tbaPrincipal, 4)
        Vio("*  " & vbCr & "NO EXISTE")
        Assert.True(File.Exists(Archivo("SierraDocs/Red/localhost")))
        red.txtRed.Text = "nadie.invalid"
        Pulsar(red.tbaPrincipal, 4)
        Vio("nadie.invalid  " & vbCr & "BORRADO")
        ' Only the named file is removed, and localhost remains the sole entry.
        Assert.Equal({"localhost"}, Directory.GetFiles(Archivo("SierraDocs/Red")).Select(Function(f) Path.GetFileName(f)))
        red.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub Info_abre_su_ventana()
        Dim frm = Arrancar()
        ' Toolbar button 2 on the main form opens exactly one dialog, the connection-types info
        ' window.
        Assert.Equal({"Información de los tipos de conexión"}, Titulos_de_dialogos(Sub() Pulsar(frm.tbaPrincipal, 2)))
        frm.Close()
    End Sub

End Class
