Imports System.Management

''' <summary>
''' Deja en mMac la licencia de esta PC: la MAC del primer adaptador con IP leída como un número
''' hexadecimal, sus últimos seis dígitos decimales.
''' </summary>
Public Class claseCalcularLicPc

    Private strMac As String
    Private strLic As String
    Private dblLic As Double
    Private intI As Integer

    Public Sub Calcular_LicPc()
        mMac = ""
        Dim objMC As New ManagementClass("Win32_NetworkAdapterConfiguration")
        For Each objMO As ManagementObject In objMC.GetInstances()
            If objMO("IPEnabled") = True AndAlso objMO("MacAddress") IsNot Nothing Then
                strMac = objMO("MacAddress").ToString
                Calcular_Licencia()
                mMac = Microsoft.VisualBasic.Right(dblLic.ToString, 6)
                Exit For
            End If
        Next
    End Sub

    Private Sub Calcular_Licencia()
        strLic = ""
        For intI = 1 To 6
            strLic = strLic & Mid(strMac, 2 * (intI - 1) + intI, 2)
        Next
        dblLic = 0
        For intI = 1 To 12
            dblLic = dblLic + (Math.Max(0, "0123456789ABCDEF".IndexOf(Mid(strLic, 13 - intI, 1))) * 16 ^ (intI - 1))
        Next
    End Sub

End Class
