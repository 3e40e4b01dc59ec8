Imports System.Data.SqlClient

''' <summary>
''' Graba en SegSeguridad de BDSeg (por modstrCnnBDSEG) el registro de seguridad: fecha, hora,
''' usuario, tipo y actividad.
''' </summary>
Public Class claseRegistraSeguridad

    ''' <summary>
    ''' Callers set these four fields before calling Registra_Seguridad; any field left as Nothing
    ''' is stored as an empty string.
    ''' </summary>
    Public NumeroUsuario As String
    Public NombreUsuario As String
    Public Tipo As String
    Public Actividad As String

    Public Sub Registra_Seguridad()
        Dim cnnBDSEG As New SqlConnection(modstrCnnBDSEG)
        Try
            cnnBDSEG.Open()
            Dim cmdSeg As New SqlCommand("INSERT INTO SegSeguridad (SegSeguridad_Fecha, SegSeguridad_Hora, SegSeguridad_ClaveUsuario, SegSeguridad_NombreUsuario, SegSeguridad_Tipo, SegSeguridad_Actividad) VALUES (@Fecha, @Hora, @Usuario, @Nombre, @Tipo, @Actividad)", cnnBDSEG)
            ' The date is stored as eight-digit text in yyyyMMdd form and the time as HH:mm:ss
            ' text, each taken from its own read of Now.
            cmdSeg.Parameters.AddWithValue("@Fecha", Format(Now, "yyyyMMdd"))
            cmdSeg.Parameters.AddWithValue("@Hora", Format(Now, "HH:mm:ss"))
            cmdSeg.Parameters.AddWithValue("@Usuario", If(NumeroUsuario, ""))
            cmdSeg.Parameters.AddWithValue("@Nombre", If(NombreUsuario, ""))
            cmdSeg.Parameters.AddWithValue("@Tipo", If(Tipo, ""))
            cmdSeg.Parameters.AddWithValue("@Actividad", If(Actividad, ""))
            cmdSeg.ExecuteNonQuery()
        Catch ex As Exception
            ' A failure is only shown to the user and is not rethrown, so the caller goes on as if
            ' the record had been written.
            MessageBox.Show("Error al registrar seguridad: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This also runs when Open failed, and closing a connection that never opened does
            ' nothing.
            cnnBDSEG.Close()
        End Try
    End Sub

End Class
