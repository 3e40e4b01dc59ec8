#Region "Importaciones"
Imports System.Data.SqlClient
#End Region

Partial Public Class frmSeg_Acceso

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDSEG As New SqlConnection
    Dim dapUsuarios As New SqlDataAdapter
    Dim dasUsuarios As New DataSet
    Dim strUsuarios As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim darTemp As SqlDataReader
    Dim strNombre As String
    Dim strPassword As String
    Dim strAutorizaciones As String
    Dim strAnos As String
    Dim strVectorAnos As String
    Dim dapAnos As New SqlDataAdapter
    ''' <summary>
    ''' Counts failed attempts for this form instance; Load resets it to 0 and the form closes when
    ''' it reaches 3.
    ''' </summary>
    Dim intI As Integer
    Dim intJ As Integer
    Dim intMensaje As Integer
    ''' <summary>
    ''' Eleven slots, of which Msg_Error fills only 0 through 4.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim bolError As Boolean
    Dim bolExisteUsuario As Boolean
    Dim strTemporal As String

    ''' <summary>
    ''' Clearing modPassword and intI here keeps an earlier result from carrying over, and Msg_Error
    ''' must run now because ValidaCampos reads MsgErr(2).
    ''' </summary>
    Private Sub frmSeg_Acceso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        modPassword = False
        Msg_Error()
        intI = 0
        cintClaveUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Validates the key, reads the user, then compares passwords; an unknown user and a wrong
    ''' password both count one attempt, and the third failure closes the form with modPassword
    ''' False so the caller sees a refused login.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not ValidaCampos() Then
            Exit Sub
        End If

        Leer_usuario()
        modPassword = False
        If bolExisteUsuario = True Then
            ' The stored password is trimmed in Leer_usuario but the typed one is not, so typing "
            ' abc" against a stored "abc" fails.
            If cstrPassword.Text = strPassword Then
                modPassword = True
                Me.Close()
            Else
                Numero_Intentos()
                If intI = 3 Then
                    Me.Close()
                Else
                    cstrPassword.Focus()
                End If
            End If
        Else
            Numero_Intentos()
            If intI = 3 Then
                Me.Close()
            Else
                cstrPassword.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs whatever statement is in strDatos against the security database without reading
    ''' results; errors are only shown, and Finally closes the connection whether or not Open
    ''' succeeded.
    ''' </summary>
    Private Sub Actualiza_Datos()

        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDSEG)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cmdDatos.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the key through a parameter, reads name, password and authorizations by column
    ''' positions 2, 4 and 6 of SELECT *, and records key and name in the module's user fields;
    ''' existence is then judged only by a non-empty name.
    ''' </summary>
    Private Sub Leer_usuario()

        strNombre = ""
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strUsuarios = "SELECT * FROM SegUsuarios WHERE SegUsuarios_ClaveUsuario = @ClaveUsuario"
            cmdDatos = New SqlCommand(strUsuarios, cnnBDSEG)
            cmdDatos.Parameters.AddWithValue("@ClaveUsuario", cintClaveUsuario.Text.Trim)
            darTemp = cmdDatos.ExecuteReader
            If darTemp.HasRows Then
                If darTemp.Read() Then
                    strNombre = darTemp.GetString(2).Trim()
                    strPassword = darTemp.GetString(4).Trim()
                    strAutorizaciones = darTemp.GetString(6)
                    ' Stored untrimmed, unlike the query parameter; IsNumeric accepts " 12 ", so
                    ' the module field can keep the spaces.
                    modClaveUsuario = cintClaveUsuario.Text
                    modClaveUsuarioAcceso = cintClaveUsuario.Text
                    modNombreUsuario = strNombre
                    modNombreUsuarioAcceso = strNombre
                Else
                    MessageBox.Show("Error al leer registro: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' No existe el registro en la tabla
                MessageBox.Show("No existe: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' A row that can't be read, such as one with a null password, counts as no user.
            strNombre = ""
            MessageBox.Show("Error al leer registro: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            If darTemp IsNot Nothing Then
                darTemp.Close()
            End If
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try

        ' A row whose name trims to an empty string counts the same as no row, e.g. a name of
        ' three spaces gives bolExisteUsuario False.
        If strNombre = "" Then
            bolExisteUsuario = False
        Else
            bolExisteUsuario = True
        End If

    End Sub

    ''' <summary>
    ''' Accepts only text IsNumeric approves, so "12" passes and "12a" shows MsgErr(2) beside the
    ''' field; success clears any earlier error mark.
    ''' </summary>
    Private Function ValidaCampos() As Boolean

        'Campos  de texto
        If Not IsNumeric(cintClaveUsuario.Text) Then
            Beep()
            ErrorProv.SetError(cintClaveUsuario, MsgErr(2))
            Return False
        End If
        ErrorProv.SetError(Me.cintClaveUsuario, "")
        Return True

    End Function

    ''' <summary>
    ''' The first two failures show message 2 and clear the password box, while the third shows
    ''' message 1 and forces modPassword False, leaving the caller to close the form.
    ''' </summary>
    Private Sub Numero_Intentos()

        intI = intI + 1

        If intI = 3 Then
            intMensaje = 1
            Exhibe_mensaje()
            modPassword = False
        Else
            intMensaje = 2
            Exhibe_mensaje()
            cstrPassword.Text = ""
        End If

    End Sub

#Region "Inserta Apóstrofe"
    ''' <summary>
    ''' Builds a SQL literal: apostrophes are doubled and the trimmed text quoted, so "O'Neil "
    ''' becomes 'O''Neil', while blank or whitespace-only input becomes the unquoted word NULL.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If

    End Function
#End Region

    Private Sub Msg_Error()

        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"

    End Sub

    ''' <summary>
    ''' intMensaje picks the box to show; any value other than 1, 2 or 3 shows nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                MessageBox.Show("Clave de acceso inválida, 3 intentos ", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("Clave de acceso inválida ", "Clave de acceso!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case 3
                MessageBox.Show("Sistema no autorizado ", "Acceso no autorizado!", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Select
    End Sub

End Class
