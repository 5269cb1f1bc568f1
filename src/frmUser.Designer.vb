Partial Class frmUser
	Inherits System.Windows.Forms.Form

#Region " Vom Windows Form-Designer generierter Code "

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	' Sie kann mit dem Windows Form-Designer modifiziert werden.
	' Das Modifizieren mit dem Code-Editor ist nicht möglich.
	Friend WithEvents lblResult As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents cmdSolution As System.Windows.Forms.Button
	Friend WithEvents chkShow As System.Windows.Forms.CheckBox
	Friend WithEvents cmdClear As System.Windows.Forms.Button
	Friend WithEvents cmdPrint As System.Windows.Forms.Button
	Friend WithEvents btnLoad As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents btnBuy As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUser))
		Me.lblResult = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.cmdSolution = New System.Windows.Forms.Button
		Me.chkShow = New System.Windows.Forms.CheckBox
		Me.cmdClear = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.btnSave = New System.Windows.Forms.Button
		Me.btnLoad = New System.Windows.Forms.Button
		Me.btnBuy = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblResult
		'
		Me.lblResult.Font = New System.Drawing.Font("Lucida Sans", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.lblResult.Location = New System.Drawing.Point(11, 8)
		Me.lblResult.Name = "lblResult"
		Me.lblResult.Size = New System.Drawing.Size(320, 24)
		Me.lblResult.TabIndex = 2
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.SystemColors.ControlText
		Me.Panel1.Location = New System.Drawing.Point(8, 40)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(325, 325)
		Me.Panel1.TabIndex = 84
		'
		'cmdSolution
		'
		Me.cmdSolution.BackColor = System.Drawing.Color.Azure
		Me.cmdSolution.Enabled = False
		Me.cmdSolution.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdSolution.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSolution.Location = New System.Drawing.Point(8, 432)
		Me.cmdSolution.Name = "cmdSolution"
		Me.cmdSolution.Size = New System.Drawing.Size(136, 24)
		Me.cmdSolution.TabIndex = 87
		Me.cmdSolution.Text = "Solution"
		'
		'chkShow
		'
		Me.chkShow.Enabled = False
		Me.chkShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.chkShow.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.chkShow.Location = New System.Drawing.Point(13, 370)
		Me.chkShow.Name = "chkShow"
		Me.chkShow.Size = New System.Drawing.Size(320, 24)
		Me.chkShow.TabIndex = 90
		Me.chkShow.Text = "Show possible numbers in empty cells"
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.Color.Azure
		Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdClear.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.Location = New System.Drawing.Point(8, 400)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.Size = New System.Drawing.Size(88, 24)
		Me.cmdClear.TabIndex = 91
		Me.cmdClear.Text = "Clear"
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.Color.Azure
		Me.cmdPrint.Enabled = False
		Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdPrint.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.Location = New System.Drawing.Point(248, 432)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.Size = New System.Drawing.Size(88, 24)
		Me.cmdPrint.TabIndex = 92
		Me.cmdPrint.Text = "Print"
		'
		'btnSave
		'
		Me.btnSave.BackColor = System.Drawing.Color.Azure
		Me.btnSave.Enabled = False
		Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSave.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSave.Location = New System.Drawing.Point(104, 400)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(136, 24)
		Me.btnSave.TabIndex = 93
		Me.btnSave.Text = "Save Puzzle"
		'
		'btnLoad
		'
		Me.btnLoad.BackColor = System.Drawing.Color.Azure
		Me.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnLoad.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnLoad.Location = New System.Drawing.Point(248, 400)
		Me.btnLoad.Name = "btnLoad"
		Me.btnLoad.Size = New System.Drawing.Size(88, 24)
		Me.btnLoad.TabIndex = 94
		Me.btnLoad.Text = "Load"
		'
		'btnBuy
		'
		Me.btnBuy.BackColor = System.Drawing.Color.Azure
		Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnBuy.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBuy.ForeColor = System.Drawing.Color.Red
		Me.btnBuy.Location = New System.Drawing.Point(152, 432)
		Me.btnBuy.Name = "btnBuy"
		Me.btnBuy.Size = New System.Drawing.Size(88, 24)
		Me.btnBuy.TabIndex = 95
		Me.btnBuy.Text = "Buy"
		'
		'frmUser
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(196, Byte), CType(205, Byte), CType(213, Byte))
		Me.ClientSize = New System.Drawing.Size(344, 463)
		Me.Controls.Add(Me.btnBuy)
		Me.Controls.Add(Me.btnLoad)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.chkShow)
		Me.Controls.Add(Me.cmdSolution)
		Me.Controls.Add(Me.lblResult)
		Me.Controls.Add(Me.Panel1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmUser"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Sudoku"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
