''' <summary>
''' Shows which systems and point-of-sale options a license authorizes, using values held in
''' module-level variables. On load it fills the labels, binds the form's checkboxes into two
''' arrays, then checks each box from the matching character of an authorization string, where "1"
''' means checked. Crea_controles must run before Activar_sistemas and Activar_OpcPdv, because those
''' two index the arrays it fills. It ends by showing the file version of an executable under
''' Program Files. The field intJ serves as the counter for every loop.
''' </summary>
Public Class frmKey_SistemasAutorizados
    Private claExhibeLogo As New claseExhibeLogo
    Dim strAutorizaciones, strChkPolSis As String
    Private strPath, strPF, strSft As String
    ''' <summary>
    ''' Equals the upper bound of ctrlSis, so raising it without enlarging that array makes the
    ''' loops index out of range.
    ''' </summary>
    Private intMaxSistemas As Integer = 49
    Private intJ As Integer
    ''' <summary>
    ''' Used from index 1 so that array slot and string position match; slot 0 stays Nothing.
    ''' </summary>
    Private ctrlSis(49) As System.Windows.Forms.CheckBox
    Private ctrlPdv(9) As System.Windows.Forms.CheckBox

    Private Sub frmKey_SistemasAutorizados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        ' On 64-bit Windows the 32-bit Program Files folder is used, otherwise the plain one; the
        ' result is the root of the path built at the end.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        strAutorizaciones = modAutorizaciones
        lblEmpresa.Text = modNombreEmpresa.Trim
        lblLicencia.Text = modClaveLicencia
        lblLicPc2.Text = modLicPc
        lblVigencia.Text = modVigencia
        lblDias.Text = modDias
        Crea_controles()
        Activar_sistemas()
        Activar_OpcPdv()
        cmbCnx.SelectedIndex = Val(modCnxAut)
        lblPos.Text = mPosAut
        lblRem.Text = mRemAut
        lblTab.Text = mTabAut
        lblCel.Text = mCelAut
        cmbCnx.SelectedIndex = mintCnx
        ' Any value other than "0", including an empty string, checks the box; the three lines
        ' below follow the same rule.
        If mPolAct = "0" Then chkPolAct.Checked = False Else chkPolAct.Checked = True
        If mPolSis = "0" Then ChkSis.Checked = False Else ChkSis.Checked = True
        If mPolSop = "0" Then chkSop.Checked = False Else chkSop.Checked = True
        If mPolRen = "0" Then chkRen.Checked = False Else chkRen.Checked = True
        strPath = "\Utilerias SIERRA\Autorizar Licencia\"
        strSft = "RalteNia.Exe"
        strSft = strPF & strPath & strSft
        ' With strPF "C:\Program Files (x86)" this reads "C:\Program Files (x86)\Utilerias
        ' SIERRA\Autorizar Licencia\RalteNia.Exe", and GetVersionInfo throws if that file does not
        ' exist.
        lblVer.Text = FileVersionInfo.GetVersionInfo(strSft).FileVersion

    End Sub

    ''' <summary>
    ''' Mid is 1-based, so character intJ decides ctrlSis(intJ): "101" checks slot 1, clears 2 and
    ''' checks 3. Positions past the string's end yield "", so their boxes are cleared.
    ''' </summary>
    Private Sub Activar_sistemas()
        For intJ = 1 To intMaxSistemas
            Select Case intJ
                ' Slots 43 and 44 are never bound in Crea_controles, so touching them would raise
                ' a null reference error.
                Case 43, 44
                    ' Esta eliminado el servidor de resplado y espejo, ya no se usa
                Case Else
                    If Mid(strAutorizaciones, intJ, 1) = "1" Then ctrlSis(intJ).Checked = True Else ctrlSis(intJ).Checked = False
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Same rule as Activar_sistemas, applied to the nine point-of-sale options held in mVecAutPdv.
    ''' </summary>
    Private Sub Activar_OpcPdv()
        intJ = 1
        Do Until intJ > 9
            If Mid(mVecAutPdv, intJ, 1) = "1" Then ctrlPdv(intJ).Checked = True Else ctrlPdv(intJ).Checked = False
            intJ = intJ + 1
        Loop
    End Sub
    ''' <summary>
    ''' Disables every bound system checkbox, skipping the unbound slots 43 and 44.
    ''' </summary>
    Private Sub Bloquear_sistemas()
        For intJ = 1 To intMaxSistemas
            Select Case intJ
                Case 43, 44
                    ' Esta eliminado el servidor de resplado y espejo, ya no se usa
                Case Else
                    ctrlSis(intJ).Enabled = False
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Each slot number is the position of that system's flag in the authorization string, so
    ''' moving a checkbox to another slot changes which character controls it.
    ''' </summary>
    Private Sub Crea_controles()
        ctrlSis(25) = Me.chkPOS
        ctrlSis(17) = Me.chkANV
        ctrlSis(42) = Me.chkProVta
        ctrlSis(18) = Me.chkVIP
        ctrlSis(28) = Me.chkCer
        ctrlSis(20) = Me.chkRFC
        ctrlSis(41) = Me.chkKio
        ctrlSis(27) = Me.chkCnr
        ctrlSis(21) = Me.chkCSD
        ctrlSis(10) = Me.chkBRA
        ctrlSis(30) = Me.chkAvt
        ctrlSis(34) = Me.chkBkz
        ctrlSis(36) = Me.chkWeb
        ctrlSis(46) = Me.chkREC
        ctrlSis(49) = Me.chkCRT

        ctrlSis(11) = Me.chkPRU
        ctrlSis(12) = Me.chkCOM
        ctrlSis(14) = Me.chkALM
        ctrlSis(15) = Me.chkIAR
        ctrlSis(23) = Me.chkANR
        ctrlSis(22) = Me.chkPDP
        ctrlSis(13) = Me.chkORD
        ctrlSis(19) = Me.chkFAC
        ctrlSis(16) = Me.chkPRE
        ctrlSis(29) = Me.chkAud
        ctrlSis(35) = Me.chkFel
        ctrlSis(48) = Me.chkPDR
        ctrlSis(31) = Me.chkBak
        ctrlSis(47) = Me.chkLIS

        ctrlSis(1) = Me.chkCNT
        ctrlSis(2) = Me.chkCHP
        ctrlSis(3) = Me.chkCXC
        ctrlSis(4) = Me.chkCXP
        ctrlSis(5) = Me.chkCBA
        ctrlSis(24) = Me.chkIdeDep
        ctrlSis(6) = Me.chkNOM
        ctrlSis(8) = Me.chkACT
        ctrlSis(9) = Me.chkAFI
        ctrlSis(7) = Me.chkEYS
        ctrlSis(33) = Me.chkDot
        ctrlSis(26) = Me.chkSEG
        ctrlSis(32) = Me.chkPol
        ctrlSis(37) = Me.chkTel
        ctrlSis(38) = Me.chkVen
        ctrlSis(39) = Me.chkLic
        ctrlSis(40) = Me.chkSol
        ctrlSis(45) = Me.chkPDV

        ctrlPdv(1) = Me.chkAdm
        ctrlPdv(2) = Me.chkCmd
        ctrlPdv(3) = Me.chkFrePdv
        ctrlPdv(4) = Me.chkCerPdv
        ctrlPdv(5) = Me.chkSuc
        ctrlPdv(6) = Me.chkHue
        ctrlPdv(7) = Me.chkEsp
        ctrlPdv(8) = Me.chkSvrBak
        ctrlPdv(9) = Me.chkDrvThr
    End Sub
End Class
