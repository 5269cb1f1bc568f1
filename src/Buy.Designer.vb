Partial Class Buy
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
    Friend WithEvents lblEnded As System.Windows.Forms.Label
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblEnded = New System.Windows.Forms.Label()
        Me.btnBuy = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblEnded
        '
        Me.lblEnded.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblEnded.Location = New System.Drawing.Point(8, 16)
        Me.lblEnded.Name = "lblEnded"
        Me.lblEnded.Size = New System.Drawing.Size(264, 40)
        Me.lblEnded.TabIndex = 0
        Me.lblEnded.Text = "The trial period of Print Sudoku 1.0 has ended."
        Me.lblEnded.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBuy
        '
        Me.btnBuy.BackColor = System.Drawing.Color.Azure
        Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuy.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnBuy.ForeColor = System.Drawing.Color.Red
        Me.btnBuy.Location = New System.Drawing.Point(56, 68)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(75, 24)
        Me.btnBuy.TabIndex = 1
        Me.btnBuy.Text = "Buy"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Azure
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnClose.Location = New System.Drawing.Point(149, 68)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        '
        'Buy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(196, Byte), CType(205, Byte), CType(213, Byte))
        Me.ClientSize = New System.Drawing.Size(280, 104)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.lblEnded)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Buy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buy Print Sudoku"
        Me.ResumeLayout(False)

    End Sub

End Class
