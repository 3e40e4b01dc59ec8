Option Strict Off
Option Explicit On 

Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' Keeps values shared across the whole program: several strings, a decimal and a string array that
''' any code in the project can read and change.
''' </summary>
Module Module1 

#Region " Atributos de la Clase "

    Public modMac As String
    Public modCnx As String
    Public mLicPc As String
    Public mdblLic As Decimal
    ''' <summary>
    ''' Eleven elements, indices 0 to 10.
    ''' </summary>
    Public modLicMacAdr(10) As String
    Public strVerSO As String

#End Region

End Module
