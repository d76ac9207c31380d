Partial Class frmDetails
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDetails))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ToolTip1.Active = True
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.txtTitulo = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.txtApellidos = New System.Windows.Forms.TextBox
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Caso"
        Me.ClientSize = New System.Drawing.Size(569, 261)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmDetails"
        Me.txtDescripcion.AutoSize = False
        Me.txtDescripcion.Size = New System.Drawing.Size(385, 89)
        Me.txtDescripcion.Location = New System.Drawing.Point(24, 160)
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.TabIndex = 4
        Me.txtDescripcion.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.AcceptsReturn = True
        Me.txtDescripcion.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion.CausesValidation = True
        Me.txtDescripcion.Enabled = True
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion.HideSelection = True
        Me.txtDescripcion.ReadOnly = False
        Me.txtDescripcion.MaxLength = 0
        Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtDescripcion.TabStop = True
        Me.txtDescripcion.Visible = True
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtTitulo.AutoSize = False
        Me.txtTitulo.Size = New System.Drawing.Size(385, 25)
        Me.txtTitulo.Location = New System.Drawing.Point(24, 32)
        Me.txtTitulo.TabIndex = 1
        Me.txtTitulo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.AcceptsReturn = True
        Me.txtTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTitulo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitulo.CausesValidation = True
        Me.txtTitulo.Enabled = True
        Me.txtTitulo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitulo.HideSelection = True
        Me.txtTitulo.ReadOnly = False
        Me.txtTitulo.MaxLength = 0
        Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitulo.Multiline = False
        Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitulo.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtTitulo.TabStop = True
        Me.txtTitulo.Visible = True
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Name = "txtTitulo"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSave.Text = "Guardar"
        Me.cmdSave.Enabled = False
        Me.cmdSave.Size = New System.Drawing.Size(81, 25)
        Me.cmdSave.Location = New System.Drawing.Point(464, 64)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.CausesValidation = True
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.TabStop = True
        Me.cmdSave.Name = "cmdSave"
        Me.txtApellidos.AutoSize = False
        Me.txtApellidos.Size = New System.Drawing.Size(169, 25)
        Me.txtApellidos.Location = New System.Drawing.Point(240, 88)
        Me.txtApellidos.TabIndex = 3
        Me.txtApellidos.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApellidos.AcceptsReturn = True
        Me.txtApellidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtApellidos.BackColor = System.Drawing.SystemColors.Window
        Me.txtApellidos.CausesValidation = True
        Me.txtApellidos.Enabled = True
        Me.txtApellidos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApellidos.HideSelection = True
        Me.txtApellidos.ReadOnly = False
        Me.txtApellidos.MaxLength = 0
        Me.txtApellidos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApellidos.Multiline = False
        Me.txtApellidos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApellidos.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtApellidos.TabStop = True
        Me.txtApellidos.Visible = True
        Me.txtApellidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtNombre.AutoSize = False
        Me.txtNombre.Size = New System.Drawing.Size(169, 25)
        Me.txtNombre.Location = New System.Drawing.Point(24, 88)
        Me.txtNombre.TabIndex = 2
        Me.txtNombre.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.AcceptsReturn = True
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.CausesValidation = True
        Me.txtNombre.Enabled = True
        Me.txtNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombre.HideSelection = True
        Me.txtNombre.ReadOnly = False
        Me.txtNombre.MaxLength = 0
        Me.txtNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombre.Multiline = False
        Me.txtNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombre.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtNombre.TabStop = True
        Me.txtNombre.Visible = True
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNombre.Name = "txtNombre"
        Me.CancelButton_Renamed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.CancelButton_Renamed
        Me.CancelButton_Renamed.Text = "Cancelar"
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(464, 104)
        Me.CancelButton_Renamed.TabIndex = 5
        Me.CancelButton_Renamed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = True
        Me.CancelButton_Renamed.Enabled = True
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.TabStop = True
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.OKButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OKButton.Text = "Aceptar"
        Me.AcceptButton = Me.OKButton
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.Location = New System.Drawing.Point(464, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.CausesValidation = True
        Me.OKButton.Enabled = True
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.TabStop = True
        Me.OKButton.Name = "OKButton"
        Me.Label3.Text = "Descripción"
        Me.Label3.Size = New System.Drawing.Size(169, 17)
        Me.Label3.Location = New System.Drawing.Point(24, 144)
        Me.Label3.TabIndex = 10
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = False
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        Me.Label4.Text = "Título"
        Me.Label4.Size = New System.Drawing.Size(169, 17)
        Me.Label4.Location = New System.Drawing.Point(24, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = False
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Visible = True
        Me.Line1.Location = New System.Drawing.Point(24, 128)
        Me.Line1.Width = 408
        Me.Line1.Height = 1
        Me.Line1.Name = "Line1"
        Me.Label2.Text = "Apellidos"
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.Location = New System.Drawing.Point(240, 72)
        Me.Label2.TabIndex = 7
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me.Label1.Text = "Nombre"
        Me.Label1.Size = New System.Drawing.Size(169, 17)
        Me.Label1.Location = New System.Drawing.Point(24, 72)
        Me.Label1.TabIndex = 6
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.Controls.Add(txtDescripcion)
        Me.Controls.Add(txtTitulo)
        Me.Controls.Add(cmdSave)
        Me.Controls.Add(txtApellidos)
        Me.Controls.Add(txtNombre)
        Me.Controls.Add(CancelButton_Renamed)
        Me.Controls.Add(OKButton)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Line1)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
    End Sub
#End Region 
	
#Region "Windows Form Designer generated code "
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents txtTitulo As System.Windows.Forms.TextBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents txtApellidos As System.Windows.Forms.TextBox
    Public WithEvents txtNombre As System.Windows.Forms.TextBox
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label

	Private components As System.ComponentModel.IContainer
#End Region 
End Class
