' Stand-in for the Windows service control manager (System.ServiceProcess.ServiceController), which
' mono does not implement. This machine has no service control manager, so no service is installed:
' every call answers as Windows does for a service that does not exist, with InvalidOperationException.
' The Sierra licence service itself is not rebuilt.

Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController

        Private strNombre As String

        Public Sub New(ByVal name As String)
            strNombre = name
        End Sub

        Private Function NoExiste() As InvalidOperationException
            Return New InvalidOperationException("Service " & strNombre & " was not found on computer '.'.")
        End Function

        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                Throw NoExiste()
            End Get
        End Property

        Public Sub Start()
            Throw NoExiste()
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
            Throw NoExiste()
        End Sub

    End Class

End Namespace
