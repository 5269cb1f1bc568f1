Partial Class frmStart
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
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdPlay As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnTrialAbout As System.Windows.Forms.Button
    Friend WithEvents btnTrialBuy As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStart))
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.cmdPlay = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnTrialAbout = New System.Windows.Forms.Button()
        Me.btnTrialBuy = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdCreate
        '
        Me.cmdCreate.BackColor = System.Drawing.Color.Azure
        Me.cmdCreate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCreate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCreate.Location = New System.Drawing.Point(315, 211)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(182, 24)
        Me.cmdCreate.TabIndex = 0
        Me.cmdCreate.Text = "Create your own Sudoku"
        '
        'cmdPlay
        '
        Me.cmdPlay.BackColor = System.Drawing.Color.Azure
        Me.cmdPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPlay.Font = New System.Drawing.Font("Lucida Sans", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdPlay.Location = New System.Drawing.Point(315, 179)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(183, 25)
        Me.cmdPlay.TabIndex = 1
        Me.cmdPlay.Text = "PLAY Sudoku"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Azure
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(315, 242)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(182, 26)
        Me.cmdPrint.TabIndex = 2
        Me.cmdPrint.Text = "Print Sudoku"
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.Azure
        Me.btnAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAbout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnAbout.Location = New System.Drawing.Point(315, 275)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(182, 26)
        Me.btnAbout.TabIndex = 3
        Me.btnAbout.Text = "About Print Sudoku"
        Me.btnAbout.Visible = False
        '
        'btnTrialAbout
        '
        Me.btnTrialAbout.BackColor = System.Drawing.Color.Azure
        Me.btnTrialAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnTrialAbout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTrialAbout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnTrialAbout.Location = New System.Drawing.Point(315, 275)
        Me.btnTrialAbout.Name = "btnTrialAbout"
        Me.btnTrialAbout.Size = New System.Drawing.Size(77, 26)
        Me.btnTrialAbout.TabIndex = 4
        Me.btnTrialAbout.Text = "About"
        '
        'btnTrialBuy
        '
        Me.btnTrialBuy.BackColor = System.Drawing.Color.Azure
        Me.btnTrialBuy.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnTrialBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTrialBuy.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnTrialBuy.ForeColor = System.Drawing.Color.Red
        Me.btnTrialBuy.Location = New System.Drawing.Point(416, 275)
        Me.btnTrialBuy.Name = "btnTrialBuy"
        Me.btnTrialBuy.Size = New System.Drawing.Size(80, 26)
        Me.btnTrialBuy.TabIndex = 5
        Me.btnTrialBuy.Text = "Buy"
        '
        'frmStart
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(504, 308)
        Me.Controls.Add(Me.btnTrialBuy)
        Me.Controls.Add(Me.btnTrialAbout)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdPlay)
        Me.Controls.Add(Me.cmdCreate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Welcome to Print Sudoku"
        Me.ResumeLayout(False)
    End Sub

End Class
