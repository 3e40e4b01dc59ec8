''' <summary>
''' Starts AutRed's Form1 on a drive prepared with image, local-server and network-server folders
''' and a saved LicSvr.key. The access dialog is answered with user and password pairs before the
''' main form is used. The tests then check the server lists, the PC licence in the status bar, the
''' rewritten LicSvr.key, and the messages shown when servers are authorised or deleted through the
''' Red dialog.
''' </summary>
Public Class Pruebas002_AutRed

    ''' <summary>Arranca AutRed con el servidor guardado y contesta el acceso con el usuario y la clave dados.</summary>
    Private Function Arrancar(ByVal strAccBD As String, ParamArray intentos() As String) As AutRed.Form1
        ' The file names inside Loc and Red are what the combo boxes are expected to list,
        ' "(local)" and "localhost".
        Preparar("SierraDocs/Imag", "SierraDocs/Loc", "SierraDocs/Red", "pf/Utilerias Sierra/Utilerias de Base de Datos SQL")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        File.WriteAllText(Archivo("SierraDocs/Imag/sierra.ico"), "ico")
        File.WriteAllText(Archivo("SierraDocs/Loc/(local)"), "ico")
        File.WriteAllText(Archivo("SierraDocs/Red/localhost"), "ico")
        Guardar_servidor("(local)", strAccBD, strAccBD)
        Sql("BDSeg", "DELETE FROM SegUsuarios; INSERT INTO SegUsuarios VALUES ('7', '1', 'Ana', 'Admin', 'secreto', '1', '111')")
        AlDialogo = Sub(dlg)
                        Dim acceso = DirectCast(dlg, AutRed.frmSeg_Acceso)
                        ' intentos holds user and password pairs, one attempt per pair; with fewer
                        ' than three pairs the form may stay open, so it is closed here.
                        For intI As Integer = 0 To intentos.Length - 1 Step 2
                            acceso.cintClaveUsuario.Text = intentos(intI)
                            acceso.cstrPassword.Text = intentos(intI + 1)
                            acceso.btnAceptar.PerformClick()
                        Next
                        If intentos.Length < 6 AndAlso Not acceso.IsDisposed Then acceso.Close()
                    End Sub
        Return Abrir(New AutRed.Form1)
    End Function

    <Fact>
    Public Sub Acceso_correcto_llega_a_la_ventana_con_servidor_y_licencia_de_PC()
        Dim frm = Arrancar("010010", "7", "secreto")
        Assert.True(AutRed.Module1.modPassword)
        ' The status panel shows this PC's licence, computed by the same rule as
        ' LicenciasEsperadas.
        Assert.Equal(Pruebas003_004_LicenciaPc.LicenciasEsperadas()(0), frm.sbaPrincipal.Panels(1).Text)
        Assert.Equal({"(local)"}, frm.cmbLoc.Items.Cast(Of String).ToArray())
        Assert.Equal({"localhost"}, frm.cmbRed.Items.Cast(Of String).ToArray())
        Assert.True(frm.radRed.Checked)
        Assert.True(frm.cmbRed.Enabled)
        frm.cmbRed.SelectedItem = "localhost"
        Pulsar(frm.tbaPrincipal, 4)
        Vio("localhost  " & vbCr & "   AUTORIZADO")
        Dim strLinea As String = New NomSvr.EncDecMD5().DecryptPassword(File.ReadAllLines(Archivo("WinLic/LicSvr.key"))(0))
        ' Name and modes are compared while the 8-character key is skipped: authorising localhost
        ' is expected to turn the first mode 010010 into 010110.
        Assert.Equal("localhost".PadRight(50) & "010110010010", strLinea.Substring(0, 50) & strLinea.Substring(58))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Tres_claves_malas_cierran_sin_autorizar()
        ' A non-numeric user and then three wrong passwords: AutRed must refuse access and close
        ' Form1.
        Dim frm = Arrancar("010010", "ab", "x", "7", "mala", "7", "mala", "7", "mala")
        Vio("Clave de acceso inválida ")
        Vio("Clave de acceso inválida, 3 intentos")
        Vio("Clave no autorizada")
        Assert.False(AutRed.Module1.modPassword)
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Usuario_que_no_es_numero_se_marca()
        Preparar()
        Dim acceso As New AutRed.frmSeg_Acceso
        Abrir(acceso)
        acceso.cintClaveUsuario.Text = "ab"
        acceso.btnAceptar.PerformClick()
        Assert.Equal("Sólo números", acceso.ErrorProv.GetError(acceso.cintClaveUsuario))
        acceso.cintClaveUsuario.Text = "7"
        acceso.cstrPassword.Text = "mala"
        AutRed.Module1.modstrCnnBDSEG = "Data Source=localhost;User ID=sa;Password=x;Initial Catalog=BDSeg"
        Sql("BDSeg", "DELETE FROM SegUsuarios; INSERT INTO SegUsuarios VALUES ('7', '1', 'Ana', 'Admin', 'secreto', '1', '111')")
        acceso.btnAceptar.PerformClick()
        Assert.Equal("", acceso.cstrPassword.Text)
        Assert.False(AutRed.Module1.modPassword)
        acceso.Close()
    End Sub

    <Fact>
    Public Sub Red_tras_guardar_Local_valida_en_red_graba_y_borra()
        Dim frm = Arrancar("010010", "7", "secreto")
        AlDialogo = Sub(dlg)
                        Dim red = DirectCast(dlg, AutRed.Red)
                        red.txtRed.Text = "nadie.invalid"
                        Pulsar(red.tbaPrincipal, 2)
                        red.txtRed.Text = "127.0.0.1"
                        Pulsar(red.tbaPrincipal, 2)
                        red.Close()
                    End Sub
        frm.cmRed.PerformClick()
        Vio("nadie.invalid  " & vbCr & "   NO AUTORIZADO")
        Assert.False(File.Exists(Archivo("SierraDocs/Red/nadie.invalid")))
        Vio("127.0.0.1  " & vbCr & "   AUTORIZADO")
        Assert.True(File.Exists(Archivo("SierraDocs/Red/127.0.0.1")))
        Assert.Contains("127.0.0.1", frm.cmbRed.Items.Cast(Of String))
        AlDialogo = Sub(dlg)
                        Dim red = DirectCast(dlg, AutRed.Red)
                        red.txtRed.Text = "127.0.0.1"
                        ' The first delete removes the file and reports BORRADO; the second finds
                        ' nothing and reports NO EXISTE.
                        Pulsar(red.tbaPrincipal, 4)
                        red.txtRed.Text = "127.0.0.1"
                        Pulsar(red.tbaPrincipal, 4)
                        red.Close()
                    End Sub
        frm.cmRed.PerformClick()
        Vio("127.0.0.1  " & vbCr & "BORRADO")
        Vio("127.0.0.1  " & vbCr & "NO EXISTE")
        Assert.DoesNotContain("127.0.0.1", frm.cmbRed.Items.Cast(Of String))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Info_abre_su_ventana()
        Dim frm = Arrancar("010010", "7", "secreto")
        ' Button 2 must open exactly one dialog, the one with this title.
        Assert.Equal({"Información de los tipos de conexión"}, Titulos_de_dialogos(Sub() Pulsar(frm.tbaPrincipal, 2)))
        frm.Close()
    End Sub

End Class
