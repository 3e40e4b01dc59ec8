<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSS_AutorizarEmpresa
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grdLicencias As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents ClaveLicencia As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombreFiscal As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_AutorizarEmpresa))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdLicencias = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.ClaveLicencia = New DataGridTextBoxColumnNoActiveCell
        Me.NombreFiscal = New DataGridTextBoxColumnNoActiveCell
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdLicencias)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 308)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'grdLicencias
        '
        Me.grdLicencias.CaptionForeColor = System.Drawing.Color.White
        Me.grdLicencias.DataMember = ""
        Me.grdLicencias.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLicencias.Location = New System.Drawing.Point(8, 16)
        Me.grdLicencias.Name = "grdLicencias"
        Me.grdLicencias.ReadOnly = True
        Me.grdLicencias.Size = New System.Drawing.Size(368, 286)
        Me.grdLicencias.TabIndex = 0
        Me.grdLicencias.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdLicencias
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.ClaveLicencia, Me.NombreFiscal})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "SegLicencias"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'ClaveLicencia
        '
        Me.ClaveLicencia.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ClaveLicencia.Format = ""
        Me.ClaveLicencia.FormatInfo = Nothing
        Me.ClaveLicencia.HeaderText = "Licencia"
        Me.ClaveLicencia.MappingName = "SegLicencias_ClaveLicencia"
        Me.ClaveLicencia.NullText = ""
        Me.ClaveLicencia.Width = 60
        '
        'NombreFiscal
        '
        Me.NombreFiscal.Format = ""
        Me.NombreFiscal.FormatInfo = Nothing
        Me.NombreFiscal.HeaderText = "                        Empresa Autorizada"
        Me.NombreFiscal.MappingName = "SegLicencias_NombreFiscal"
        Me.NombreFiscal.NullText = ""
        Me.NombreFiscal.Width = 250
        '
        'btnAceptar
        '
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(312, 322)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(72, 32)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnAceptar, "Aceptar empresa ")
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 322)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 49
        Me.PicLogo.TabStop = False
        '
        'frmSS_AutorizarEmpresa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 361)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS_AutorizarEmpresa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Autorización - Autorizar empresa"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
