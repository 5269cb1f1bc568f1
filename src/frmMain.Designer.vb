Partial Class frmMain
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
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRestart As System.Windows.Forms.Button
    Friend WithEvents frmCheck As System.Windows.Forms.Button
    Friend WithEvents cmdSolution As System.Windows.Forms.Button
    Friend WithEvents cbLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkShow As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents pbGenerate As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnBuy As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.cmdNew = New System.Windows.Forms.Button
        Me.lblResult = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdRestart = New System.Windows.Forms.Button
        Me.frmCheck = New System.Windows.Forms.Button
        Me.cmdSolution = New System.Windows.Forms.Button
        Me.cbLevel = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkShow = New System.Windows.Forms.CheckBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.pbGenerate = New System.Windows.Forms.ProgressBar
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnBuy = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.Azure
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdNew.Location = New System.Drawing.Point(344, 272)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(104, 24)
        Me.cmdNew.TabIndex = 1
        Me.cmdNew.Text = "New"
        '
        'lblResult
        '
        Me.lblResult.Font = New System.Drawing.Font("Lucida Sans", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblResult.Location = New System.Drawing.Point(8, 8)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(440, 24)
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
        'cmdRestart
        '
        Me.cmdRestart.BackColor = System.Drawing.Color.Azure
        Me.cmdRestart.Enabled = False
        Me.cmdRestart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRestart.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRestart.ForeColor = System.Drawing.Color.Black
        Me.cmdRestart.Location = New System.Drawing.Point(8, 400)
        Me.cmdRestart.Name = "cmdRestart"
        Me.cmdRestart.Size = New System.Drawing.Size(80, 24)
        Me.cmdRestart.TabIndex = 85
        Me.cmdRestart.Text = "Restart"
        '
        'frmCheck
        '
        Me.frmCheck.BackColor = System.Drawing.Color.Azure
        Me.frmCheck.Enabled = False
        Me.frmCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.frmCheck.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCheck.Location = New System.Drawing.Point(96, 400)
        Me.frmCheck.Name = "frmCheck"
        Me.frmCheck.Size = New System.Drawing.Size(128, 24)
        Me.frmCheck.TabIndex = 86
        Me.frmCheck.Text = "How I'm doing?"
        '
        'cmdSolution
        '
        Me.cmdSolution.BackColor = System.Drawing.Color.Azure
        Me.cmdSolution.Enabled = False
        Me.cmdSolution.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSolution.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSolution.Location = New System.Drawing.Point(232, 400)
        Me.cmdSolution.Name = "cmdSolution"
        Me.cmdSolution.Size = New System.Drawing.Size(80, 24)
        Me.cmdSolution.TabIndex = 87
        Me.cmdSolution.Text = "Solution"
        '
        'cbLevel
        '
        Me.cbLevel.BackColor = System.Drawing.Color.Azure
        Me.cbLevel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbLevel.Items.AddRange(New Object() {"Random", "Easy", "Medium", "Hard"})
        Me.cbLevel.Location = New System.Drawing.Point(344, 56)
        Me.cbLevel.Name = "cbLevel"
        Me.cbLevel.Size = New System.Drawing.Size(104, 23)
        Me.cbLevel.TabIndex = 88
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(344, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Level"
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
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Azure
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(320, 400)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(128, 24)
        Me.cmdPrint.TabIndex = 91
        Me.cmdPrint.Text = "Print"
        '
        'pbGenerate
        '
        Me.pbGenerate.Location = New System.Drawing.Point(0, 429)
        Me.pbGenerate.Name = "pbGenerate"
        Me.pbGenerate.Size = New System.Drawing.Size(456, 16)
        Me.pbGenerate.Step = 20
        Me.pbGenerate.TabIndex = 94
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(343, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 120)
        Me.Panel2.TabIndex = 95
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 120)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Select the Level, click ""New"" to generate the puzzle and try to solve."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Azure
        Me.btnSave.Enabled = False
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnSave.Location = New System.Drawing.Point(344, 304)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 24)
        Me.btnSave.TabIndex = 96
        Me.btnSave.Text = "Save"
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.Color.Azure
        Me.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoad.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnLoad.Location = New System.Drawing.Point(344, 336)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(104, 24)
        Me.btnLoad.TabIndex = 97
        Me.btnLoad.Text = "Load"
        '
        'btnBuy
        '
        Me.btnBuy.BackColor = System.Drawing.Color.Azure
        Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuy.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnBuy.ForeColor = System.Drawing.Color.Red
        Me.btnBuy.Location = New System.Drawing.Point(344, 368)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(104, 24)
        Me.btnBuy.TabIndex = 98
        Me.btnBuy.Text = "Buy"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(456, 445)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pbGenerate)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.chkShow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbLevel)
        Me.Controls.Add(Me.cmdSolution)
        Me.Controls.Add(Me.frmCheck)
        Me.Controls.Add(Me.cmdRestart)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sudoku"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
