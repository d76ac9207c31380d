Option Strict Off
Option Explicit On
Partial Friend Class frmMain
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents cmdDetails As System.Windows.Forms.Button
	Public WithEvents lstMain As System.Windows.Forms.ListBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ToolTip1.Active = True
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdNew = New System.Windows.Forms.Button
		Me.cmdDetails = New System.Windows.Forms.Button
		Me.lstMain = New System.Windows.Forms.ListBox
		Me.Text = "Gestión de casos"
		Me.ClientSize = New System.Drawing.Size(352, 350)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmMain"
		Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton = Me.cmdExit ' Set Cancel to True
		Me.cmdExit.Text = "&Salir"
		Me.cmdExit.Size = New System.Drawing.Size(81, 25)
		Me.cmdExit.Location = New System.Drawing.Point(248, 168)
		Me.cmdExit.TabIndex = 3
		Me.cmdExit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.CausesValidation = True
		Me.cmdExit.Enabled = True
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.TabStop = True
		Me.cmdExit.Name = "cmdExit"
		Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdNew.Text = "&Nuevo"
		Me.cmdNew.Size = New System.Drawing.Size(81, 25)
		Me.cmdNew.Location = New System.Drawing.Point(248, 88)
		Me.cmdNew.TabIndex = 2
		Me.cmdNew.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.CausesValidation = True
		Me.cmdNew.Enabled = True
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew.TabStop = True
		Me.cmdNew.Name = "cmdNew"
		Me.cmdDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdDetails.Text = "D&etalles"
		Me.AcceptButton = Me.cmdDetails ' Set Accept To the Enter button
		Me.cmdDetails.Size = New System.Drawing.Size(81, 25)
		Me.cmdDetails.Location = New System.Drawing.Point(248, 48)
		Me.cmdDetails.TabIndex = 1
		Me.cmdDetails.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDetails.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDetails.CausesValidation = True
		Me.cmdDetails.Enabled = True
		Me.cmdDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDetails.TabStop = True
		Me.cmdDetails.Name = "cmdDetails"
		Me.lstMain.Size = New System.Drawing.Size(209, 293)
		Me.lstMain.Location = New System.Drawing.Point(24, 40)
		Me.lstMain.Sorted = True
		Me.lstMain.TabIndex = 0
		Me.lstMain.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lstMain.BackColor = System.Drawing.SystemColors.Window
		Me.lstMain.CausesValidation = True
		Me.lstMain.Enabled = True
		Me.lstMain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstMain.IntegralHeight = True
		Me.lstMain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstMain.SelectionMode = System.Windows.Forms.SelectionMode.One
		Me.lstMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstMain.TabStop = True
		Me.lstMain.Visible = True
		Me.lstMain.MultiColumn = False
		Me.lstMain.Name = "lstMain"
		Me.Controls.Add(cmdExit)
		Me.Controls.Add(cmdNew)
		Me.Controls.Add(cmdDetails)
		Me.Controls.Add(lstMain)
	End Sub
#End Region 
End Class
