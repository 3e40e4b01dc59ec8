Imports System.Net
Imports System.Net.Sockets

Public Class claseLeerLicMacAdr

#Region "Definiciones de leer licencia fichero"

#Region "Leer key-mac winlic"
    Private ranNum As New Random
    Private intNumEnv As Integer
    Private intNumRec As Integer
    Private intLic, intK As Integer

    Private strServ, path, strSta, strLic As String
#End Region

    Private strTabla(31) As String
    Private strPuerto As String = "9100"

#End Region

    ''' <summary>
    ''' Clears both result globals, then asks the license service on the local host when modCnx is 0
    ''' or 2, and on the host part of the SQL server name when it is 1; any other modCnx leaves both
    ''' results empty.
    ''' </summary>
    Public Sub Leer_LicenciaMac()

        mLicPc = ""
        mMsgLic = ""

        Tablas()

        Select Case modCnx
            Case 0, 2
                strServ = Dns.GetHostName
                callservice()
            Case 1
                strServ = modNomSvrSql
                callservice()
        End Select

    End Sub

    ''' <summary>
    ''' Resolves strServ and connects to its first IPv4 address on port strPuerto. It then sends a
    ''' random number as ASCII decimal text and passes the single reply to strmac through strSta.
    ''' Any exception from resolving, connecting or parsing the reply ends in the "Servicio Sierra
    ''' no disponible" message.
    ''' </summary>
    Public Sub callservice()

        Dim ipHostInfo As IPHostEntry
        Dim ns As NetworkStream
        Dim strName As String
        Dim tcp As System.Net.Sockets.TcpClient
        Dim ipAddress As IPAddress
        Dim hn As String
        Dim byResponse() As Byte
        Dim strResponse As String
        Dim bytesSend As [Byte]()

        Try
            tcp = New System.Net.Sockets.TcpClient
            ipHostInfo = Dns.GetHostEntry(strServ)
            strName = ""
            For Each ipAddress In ipHostInfo.AddressList
                If ipAddress.AddressFamily = AddressFamily.InterNetwork Then
                    hn = ipAddress.ToString()
                    strName = hn
                    Exit For
                End If
            Next ipAddress

            tcp.Connect(strName, strPuerto)
            ns = tcp.GetStream()

            If ns.CanWrite And ns.CanRead Then
                intNumEnv = ranNum.Next(999999999)

                bytesSend = System.Text.Encoding.ASCII.GetBytes(intNumEnv)
                ns.Write(bytesSend, 0, bytesSend.Length)

                ' Only one Read is made, so the reply must arrive in one piece; the whole buffer
                ' is decoded, so unused bytes follow the text.
                ReDim byResponse(tcp.ReceiveBufferSize)
                ns.Read(byResponse, 0, CInt(tcp.ReceiveBufferSize))

                strResponse = System.Text.Encoding.ASCII.GetString(byResponse)

                strSta = strResponse

                strmac()

            ElseIf Not ns.CanRead Then
                mMsgLic = "No puede grabar en el stream"
            ElseIf Not ns.CanWrite Then
                mMsgLic = "No puede leer del stream"
            End If

            tcp.Close()

        Catch Ex As Exception
            mMsgLic = "Servicio Sierra no disponible"
        End Try

    End Sub

    ''' <summary>
    ''' The first ";"-separated field must echo the number that was sent, which ties the reply to
    ''' this request. The code then accepts the first field exactly 24 characters long whose
    ''' characters 19 to 24 equal mLicAutPc. For example, a field ending in "A1B2C3" matches when
    ''' mLicAutPc is "A1B2C3".
    ''' </summary>
    Public Sub strmac()
        Dim strt As String
        Dim tarray() As String
        Dim s As String

        strt = strSta
        tarray = strt.Split(";"c)

        ' A non-numeric first field throws here, and the exception reaches the Catch in
        ' callservice.
        intNumRec = tarray(0)

        If tarray(0) = intNumEnv Then
            intLic = 0
            For Each s In tarray
                strLic = s
                If Len(strLic) = 24 Then
                    strLic = Mid$(s, 19, 6)
                    If strLic = mLicAutPc Then
                        mLicPc = strLic
                        mMsgLic = ""
                        Exit Sub
                    End If
                End If
            Next
            mMsgLic = "Licencia no autorizada"
        Else
            ' An echoed value of 123456789 gets its own message, separate from a reply that
            ' matches neither number.
            If intNumRec = 123456789 Then
                mMsgLic = "Lectura de licencia no autorizada"
            Else
                mMsgLic = "Instalar Servicio Sierra"
            End If
        End If
    End Sub

#Region "Tablas"

    ''' <summary>
    ''' Fills strTabla with 32 numbers stored as text, starting at 87 and rising by 57 each time, so
    ''' element 1 is 144 and element 31 is 1854.
    ''' </summary>
    Public Sub Tablas()

        strTabla(0) = 87

        For intJ As Integer = 1 To 31
            strTabla(intJ) = strTabla(intJ - 1) + 57
        Next

    End Sub


#End Region

End Class
