Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCveSnc = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPorc = New System.Windows.Forms.Label
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblConLic = New System.Windows.Forms.Label
        Me.lblNomCom = New System.Windows.Forms.Label
        Me.lblNomFis = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRem = New System.Windows.Forms.Label
        Me.lblPos = New System.Windows.Forms.Label
        Me.lblCn = New System.Windows.Forms.Label
        Me.lblLicSie = New System.Windows.Forms.Label
        Me.txtLicSie = New System.Windows.Forms.TextBox
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btbaSep1 = New System.Windows.Forms.ToolBarButton
        Me.Iniciar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btbaConsultaLicencias = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCn = New System.Windows.Forms.TextBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.LicSie = New DataGridTextBoxColumnNoActiveCell
        Me.NomFis = New DataGridTextBoxColumnNoActiveCell
        Me.NomCom = New DataGridTextBoxColumnNoActiveCell
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConsultarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 373)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(181, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 20)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Clave SNC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label7, "Clave SNC")
        '
        'txtCveSnc
        '
        Me.txtCveSnc.Location = New System.Drawing.Point(254, 27)
        Me.txtCveSnc.MaxLength = 14
        Me.txtCveSnc.Name = "txtCveSnc"
        Me.txtCveSnc.Size = New System.Drawing.Size(120, 20)
        Me.txtCveSnc.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCveSnc, "Clave SNC")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblPorc)
        Me.GroupBox1.Controls.Add(Me.lblTot)
        Me.GroupBox1.Controls.Add(Me.lblConLic)
        Me.GroupBox1.Controls.Add(Me.lblNomCom)
        Me.GroupBox1.Controls.Add(Me.lblNomFis)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblRem)
        Me.GroupBox1.Controls.Add(Me.lblPos)
        Me.GroupBox1.Controls.Add(Me.lblCn)
        Me.GroupBox1.Controls.Add(Me.lblLicSie)
        Me.GroupBox1.Controls.Add(Me.txtLicSie)
        Me.GroupBox1.Controls.Add(Me.txtCveSnc)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(485, 175)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(436, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 172
        Me.Label10.Text = "%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Porcentaje")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(396, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 171
        Me.Label9.Text = "Tot"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Total de licencias")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(356, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "Lic"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Licencias con clave de autorización")
        '
        'lblPorc
        '
        Me.lblPorc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorc.Location = New System.Drawing.Point(436, 137)
        Me.lblPorc.Name = "lblPorc"
        Me.lblPorc.Size = New System.Drawing.Size(40, 20)
        Me.lblPorc.TabIndex = 169
        Me.lblPorc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPorc, "Porcentaje")
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTot.Location = New System.Drawing.Point(396, 137)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(40, 20)
        Me.lblTot.TabIndex = 168
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTot, "Total de licencias")
        '
        'lblConLic
        '
        Me.lblConLic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConLic.Location = New System.Drawing.Point(356, 137)
        Me.lblConLic.Name = "lblConLic"
        Me.lblConLic.Size = New System.Drawing.Size(40, 20)
        Me.lblConLic.TabIndex = 167
        Me.lblConLic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblConLic, "Licencias con clave de autorización")
        '
        'lblNomCom
        '
        Me.lblNomCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCom.Location = New System.Drawing.Point(118, 77)
        Me.lblNomCom.Name = "lblNomCom"
        Me.lblNomCom.Size = New System.Drawing.Size(358, 20)
        Me.lblNomCom.TabIndex = 166
        Me.lblNomCom.Text = "NORTIA & CIA"
        Me.lblNomCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCom, "Nombre comercial")
        '
        'lblNomFis
        '
        Me.lblNomFis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomFis.Location = New System.Drawing.Point(118, 57)
        Me.lblNomFis.Name = "lblNomFis"
        Me.lblNomFis.Size = New System.Drawing.Size(358, 20)
        Me.lblNomFis.TabIndex = 165
        Me.lblNomFis.Text = "SOLUCIONES NORTIA SC"
        Me.lblNomFis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomFis, "Nombre fiscal")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(18, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 164
        Me.Label5.Text = "Remotos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "Remotos autorizados")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(18, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "Pos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "Pos autorizadas")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(18, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "Computer Number"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label3, "Computer number")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(18, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "Nombre Comercial"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label2, "Nombre comercial")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(18, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Nombre Fiscal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label1, "Nombre fiscal")
        '
        'lblRem
        '
        Me.lblRem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRem.Location = New System.Drawing.Point(118, 137)
        Me.lblRem.Name = "lblRem"
        Me.lblRem.Size = New System.Drawing.Size(27, 20)
        Me.lblRem.TabIndex = 159
        Me.lblRem.Text = "99"
        Me.lblRem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRem, "Remotos autorizados")
        '
        'lblPos
        '
        Me.lblPos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPos.Location = New System.Drawing.Point(118, 117)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(27, 20)
        Me.lblPos.TabIndex = 157
        Me.lblPos.Text = "99"
        Me.lblPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPos, "Pos autorizadas")
        '
        'lblCn
        '
        Me.lblCn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCn.Location = New System.Drawing.Point(118, 97)
        Me.lblCn.Name = "lblCn"
        Me.lblCn.Size = New System.Drawing.Size(57, 20)
        Me.lblCn.TabIndex = 154
        Me.lblCn.Text = "1-12345"
        Me.lblCn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCn, "Computer number")
        '
        'lblLicSie
        '
        Me.lblLicSie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLicSie.ForeColor = System.Drawing.Color.Blue
        Me.lblLicSie.Location = New System.Drawing.Point(18, 27)
        Me.lblLicSie.Name = "lblLicSie"
        Me.lblLicSie.Size = New System.Drawing.Size(100, 20)
        Me.lblLicSie.TabIndex = 142
        Me.lblLicSie.Text = "Licencia Nortia"
        Me.lblLicSie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblLicSie, "Licencia Nortia.  Nombre de la base de Datos.")
        '
        'txtLicSie
        '
        Me.txtLicSie.Location = New System.Drawing.Point(118, 27)
        Me.txtLicSie.MaxLength = 6
        Me.txtLicSie.Name = "txtLicSie"
        Me.txtLicSie.Size = New System.Drawing.Size(47, 20)
        Me.txtLicSie.TabIndex = 0
        Me.txtLicSie.Text = "999999"
        Me.ToolTip1.SetToolTip(Me.txtLicSie, "Licencia Nortia.  Nombre de la base de Datos.")
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton2, Me.btbaSep1, Me.Iniciar, Me.ToolBarButton1, Me.btbaConsultaLicencias})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.ImageList1
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(759, 28)
        Me.tbaPrincipal.TabIndex = 11
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaSep1
        '
        Me.btbaSep1.Name = "btbaSep1"
        Me.btbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Iniciar
        '
        Me.Iniciar.ImageIndex = 1
        Me.Iniciar.Name = "Iniciar"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaConsultaLicencias
        '
        Me.btbaConsultaLicencias.ImageIndex = 0
        Me.btbaConsultaLicencias.Name = "btbaConsultaLicencias"
        Me.btbaConsultaLicencias.ToolTipText = "Consultar licencias"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "save.ico")
        Me.ImageList1.Images.SetKeyName(1, "REFRESH.ICO")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(18, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 163
        Me.Label11.Text = "Computer Number"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "Computer number")
        '
        'txtCn
        '
        Me.txtCn.Location = New System.Drawing.Point(118, 16)
        Me.txtCn.MaxLength = 5
        Me.txtCn.Name = "txtCn"
        Me.txtCn.Size = New System.Drawing.Size(38, 20)
        Me.txtCn.TabIndex = 164
        Me.txtCn.Text = "99999"
        Me.ToolTip1.SetToolTip(Me.txtCn, "Computer number")
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionText = "LICENCIAS"
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(18, 39)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(711, 106)
        Me.grdCdx.TabIndex = 165
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Doble clic para insertar Licencia Nortia")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.LicSie, Me.NomFis, Me.NomCom})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "grdCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'LicSie
        '
        Me.LicSie.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.LicSie.Format = ""
        Me.LicSie.FormatInfo = Nothing
        Me.LicSie.HeaderText = "LicSie"
        Me.LicSie.MappingName = "aLicSie"
        Me.LicSie.NullText = ""
        Me.LicSie.ReadOnly = True
        Me.LicSie.Width = 50
        '
        'NomFis
        '
        Me.NomFis.Format = ""
        Me.NomFis.FormatInfo = Nothing
        Me.NomFis.HeaderText = "                   Nombre Fiscal"
        Me.NomFis.MappingName = "aNomFis"
        Me.NomFis.NullText = ""
        Me.NomFis.ReadOnly = True
        Me.NomFis.Width = 305
        '
        'NomCom
        '
        Me.NomCom.Format = ""
        Me.NomCom.FormatInfo = Nothing
        Me.NomCom.HeaderText = "                        Nombre comercial"
        Me.NomCom.MappingName = "aNomCom"
        Me.NomCom.NullText = ""
        Me.NomCom.ReadOnly = True
        Me.NomCom.Width = 300
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(126, 26)
        '
        'ConsultarToolStripMenuItem
        '
        Me.ConsultarToolStripMenuItem.Name = "ConsultarToolStripMenuItem"
        Me.ConsultarToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ConsultarToolStripMenuItem.Text = "&Consultar"
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(554, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 13)
        Me.Label6.TabIndex = 167
        Me.Label6.Text = "Sólo para personal autorizado..."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdCdx)
        Me.GroupBox2.Controls.Add(Me.txtCn)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 206)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(735, 151)
        Me.GroupBox2.TabIndex = 168
        Me.GroupBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 406)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licenciamiento  -  Actualizar Licencias Abiertas"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCveSnc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Iniciar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblLicSie As System.Windows.Forms.Label
    Friend WithEvents txtLicSie As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRem As System.Windows.Forms.Label
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents lblCn As System.Windows.Forms.Label
    Friend WithEvents lblNomCom As System.Windows.Forms.Label
    Friend WithEvents lblNomFis As System.Windows.Forms.Label
    Friend WithEvents btbaConsultaLicencias As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConsultarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPorc As System.Windows.Forms.Label
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents lblConLic As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents txtCn As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents LicSie As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomFis As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomCom As DataGridTextBoxColumnNoActiveCell

End Class
