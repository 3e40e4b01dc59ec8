''' <summary>
''' Checks the InsLic form end to end: SS&lt;digits&gt;.key files in SierraLics become combo entries
''' named by their six digits, and Instalar copies the chosen file's contents into
''' WinLic/SS000000.key and leaves the form closed or hidden. With no key files the combo stays
''' empty and Instalar writes nothing.
''' </summary>
Public Class Pruebas005_InsLic

    <Fact>
    Public Sub Lista_las_licencias_e_instala_la_elegida()
        Preparar("SierraLics", "WinLic", "SierraDocs")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        File.WriteAllText(Archivo("SierraLics/SS000123.key"), "uno")
        File.WriteAllText(Archivo("SierraLics/SS000456.key"), "dos")
        Dim frm = Abrir(New InsLic.Form1)
        ' Sorted before comparing so the test does not depend on the order the folder listing
        ' returns.
        Assert.Equal({"000123", "000456"}, frm.cmbLicencia.Items.Cast(Of String).OrderBy(Function(s) s).ToArray())
        frm.cmbLicencia.Text = "000456"
        frm.btnInstalar.PerformClick()
        Assert.Equal("dos", File.ReadAllText(Archivo("WinLic/SS000000.key")))
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        Vio("Licencia 000456 instalada")
    End Sub

    <Fact>
    Public Sub Sin_llaves_la_lista_queda_vacia_y_no_copia()
        Preparar("SierraLics", "WinLic", "SierraDocs")
        File.WriteAllText(Archivo("SierraDocs/sierra.txt"), "")
        Dim frm = Abrir(New InsLic.Form1)
        Assert.Empty(frm.cmbLicencia.Items)
        frm.btnInstalar.PerformClick()
        Assert.False(File.Exists(Archivo("WinLic/SS000000.key")))
        frm.Close()
    End Sub

End Class
