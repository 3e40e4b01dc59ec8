Imports System.ServiceProcess

''' <summary>
''' Se asegura de que el servicio de licencias Sierra esté en ejecución. Si el servicio no existe o
''' no arranca, lo deja así y el programa sigue.
''' </summary>
Public Class claseInstServSierra

    Private strServicio As String = "Sierra"

    Public Sub Instalar_ServicioSierra()
        Try
            Dim svcSierra As New ServiceController(strServicio)
            If svcSierra.Status <> ServiceControllerStatus.Running Then
                svcSierra.Start()
                svcSierra.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(10))
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
