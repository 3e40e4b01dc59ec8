Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo común a las pruebas: la carpeta que hace de unidad (/v, con /v/x como directorio de trabajo),
''' Program Files, los mensajes que muestran los programas (se anotan y se cierran solos) y el
''' acceso a los miembros privados de los formularios.
''' </summary>
Friend Module Ayuda

    Friend Const Unidad As String = "/v"
    Friend Mensajes As New List(Of String)
    Friend Respuesta As DialogResult = DialogResult.Yes
    Friend AlDialogo As Action(Of Form)
    Private tmrDialogos As Timer
    Private lstVistos As New List(Of Form)

    ''' <summary>Deja la unidad vacía salvo las carpetas pedidas y fija el directorio de trabajo.</summary>
    Friend Sub Preparar(ParamArray carpetas() As String)
        Environment.SetEnvironmentVariable("programfiles", Unidad & "/pf")
        If Directory.Exists(Unidad) Then Directory.Delete(Unidad, True)
        Directory.CreateDirectory(Unidad & "/x")
        For Each strCarpeta As String In carpetas
            Directory.CreateDirectory(Unidad & "/" & strCarpeta)
        Next
        ChDir(Unidad & "/x")
        Mensajes.Clear()
        Respuesta = DialogResult.Yes
        AlDialogo = Nothing
        If tmrDialogos Is Nothing Then
            tmrDialogos = New Timer With {.Interval = 50}
            AddHandler tmrDialogos.Tick, AddressOf Revisar_dialogos
        End If
        tmrDialogos.Start()
    End Sub

    Friend Function Archivo(ByVal strRuta As String) As String
        Return Unidad & "/" & strRuta
    End Function

    ''' <summary>Cierra cada MessageBox anotando su texto, y pasa cada otro diálogo a AlDialogo.</summary>
    Private Sub Revisar_dialogos(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If lstVistos.Contains(frm) OrElse Not frm.Visible Then Continue For
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim strTexto As Object = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
                Mensajes.Add(frm.Text & ": " & CStr(strTexto))
                frm.DialogResult = Respuesta
            ElseIf AlDialogo IsNot Nothing Then
                lstVistos.Add(frm)
                Dim accion As Action(Of Form) = AlDialogo
                frm.BeginInvoke(Sub()
                                    Try
                                        accion(frm)
                                    Catch ex As Exception
                                        Mensajes.Add("Excepción en el diálogo: " & ex.ToString())
                                        frm.Close()
                                    End Try
                                End Sub)
            End If
        Next
    End Sub

    ''' <summary>Los títulos de los diálogos que abre la acción, cerrándolos.</summary>
    Friend Function Titulos_de_dialogos(ByVal accion As Action) As String()
        Dim titulos As New List(Of String)
        AlDialogo = Sub(dlg)
                        titulos.Add(dlg.Text)
                        dlg.Close()
                    End Sub
        accion()
        Return titulos.ToArray()
    End Function

    ''' <summary>Falla si ningún mensaje mostrado contiene el texto.</summary>
    Friend Sub Vio(ByVal strTexto As String)
        Assert.True(Mensajes.Any(Function(m) m.Contains(strTexto)), "Mensajes: " & String.Join(" | ", Mensajes))
    End Sub

    Friend Function Llamar(ByVal objeto As Object, ByVal strMetodo As String, ParamArray args() As Object) As Object
        Return objeto.GetType().GetMethod(strMetodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(objeto, args)
    End Function

    Friend Function Campo(ByVal objeto As Object, ByVal strCampo As String) As Object
        Return objeto.GetType().GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(objeto)
    End Function

    Friend Sub Asignar(ByVal objeto As Object, ByVal strCampo As String, ByVal valor As Object)
        objeto.GetType().GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(objeto, valor)
    End Sub

    ''' <summary>Pulsa el botón de índice intBoton de una barra ToolBar, como un click.</summary>
    Friend Sub Pulsar(ByVal barra As ToolBar, ByVal intBoton As Integer)
        Llamar(barra, "OnButtonClick", New ToolBarButtonClickEventArgs(barra.Buttons(intBoton)))
    End Sub

    ''' <summary>Abre un formulario (corre su Load) y deja pasar sus mensajes.</summary>
    Friend Function Abrir(Of T As Form)(ByVal frm As T) As T
        lstVistos.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Guarda WinLic\LicSvr.key como lo graba claseServidor: servidor (50), clave (8), modo y modos permitidos.</summary>
    Friend Sub Guardar_servidor(ByVal strServidor As String, ByVal strAccBD As String, ByVal strAccBD2 As String)
        Directory.CreateDirectory(Archivo("WinLic"))
        File.WriteAllText(Archivo("WinLic/LicSvr.key"), New NomSvr.EncDecMD5().EncryptPassword(strServidor.PadRight(50) & Space(8) & strAccBD & strAccBD2))
    End Sub

    ''' <summary>Ejecuta SQL en un catálogo del servidor SQL (el stand-in de stubs/SqlServer).</summary>
    Friend Function Sql(ByVal strCatalogo As String, ByVal strSql As String) As Object
        Using cnn As New SqlConnection("Data Source=(local);User ID=sa;Password=x;Initial Catalog=" & strCatalogo)
            cnn.Open()
            Return New SqlCommand(strSql, cnn).ExecuteScalar()
        End Using
    End Function

End Module
