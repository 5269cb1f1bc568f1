Partial Public Class PopUp
	Inherits System.Windows.Forms.Form

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents btn1 As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btn9 As System.Windows.Forms.Button
	Friend WithEvents btn8 As System.Windows.Forms.Button
	Friend WithEvents btn7 As System.Windows.Forms.Button
	Friend WithEvents btn6 As System.Windows.Forms.Button
	Friend WithEvents btn5 As System.Windows.Forms.Button
	Friend WithEvents btn4 As System.Windows.Forms.Button
	Friend WithEvents btn3 As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btn2 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.btn1 = New System.Windows.Forms.Button
		Me.btnDelete = New System.Windows.Forms.Button
		Me.btn9 = New System.Windows.Forms.Button
		Me.btn8 = New System.Windows.Forms.Button
		Me.btn7 = New System.Windows.Forms.Button
		Me.btn6 = New System.Windows.Forms.Button
		Me.btn5 = New System.Windows.Forms.Button
		Me.btn4 = New System.Windows.Forms.Button
		Me.btn3 = New System.Windows.Forms.Button
		Me.btn2 = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'btn1
		'
		Me.btn1.BackColor = System.Drawing.SystemColors.Info
		Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn1.Location = New System.Drawing.Point(1, 1)
		Me.btn1.Name = "btn1"
		Me.btn1.Size = New System.Drawing.Size(25, 25)
		Me.btn1.TabIndex = 0
		Me.btn1.Text = "1"
		'
		'btnDelete
		'
		Me.btnDelete.BackColor = System.Drawing.SystemColors.Info
		Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnDelete.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btnDelete.Location = New System.Drawing.Point(26, 51)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(75, 25)
		Me.btnDelete.TabIndex = 1
		Me.btnDelete.Text = "Delete"
		'
		'btn9
		'
		Me.btn9.BackColor = System.Drawing.SystemColors.Info
		Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn9.Location = New System.Drawing.Point(1, 51)
		Me.btn9.Name = "btn9"
		Me.btn9.Size = New System.Drawing.Size(25, 25)
		Me.btn9.TabIndex = 2
		Me.btn9.Text = "9"
		'
		'btn8
		'
		Me.btn8.BackColor = System.Drawing.SystemColors.Info
		Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn8.Location = New System.Drawing.Point(76, 26)
		Me.btn8.Name = "btn8"
		Me.btn8.Size = New System.Drawing.Size(25, 25)
		Me.btn8.TabIndex = 3
		Me.btn8.Text = "8"
		'
		'btn7
		'
		Me.btn7.BackColor = System.Drawing.SystemColors.Info
		Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn7.Location = New System.Drawing.Point(51, 26)
		Me.btn7.Name = "btn7"
		Me.btn7.Size = New System.Drawing.Size(25, 25)
		Me.btn7.TabIndex = 4
		Me.btn7.Text = "7"
		'
		'btn6
		'
		Me.btn6.BackColor = System.Drawing.SystemColors.Info
		Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn6.Location = New System.Drawing.Point(26, 26)
		Me.btn6.Name = "btn6"
		Me.btn6.Size = New System.Drawing.Size(25, 25)
		Me.btn6.TabIndex = 5
		Me.btn6.Text = "6"
		'
		'btn5
		'
		Me.btn5.BackColor = System.Drawing.SystemColors.Info
		Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn5.Location = New System.Drawing.Point(1, 26)
		Me.btn5.Name = "btn5"
		Me.btn5.Size = New System.Drawing.Size(25, 25)
		Me.btn5.TabIndex = 6
		Me.btn5.Text = "5"
		'
		'btn4
		'
		Me.btn4.BackColor = System.Drawing.SystemColors.Info
		Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn4.Location = New System.Drawing.Point(76, 1)
		Me.btn4.Name = "btn4"
		Me.btn4.Size = New System.Drawing.Size(25, 25)
		Me.btn4.TabIndex = 7
		Me.btn4.Text = "4"
		'
		'btn3
		'
		Me.btn3.BackColor = System.Drawing.SystemColors.Info
		Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn3.Location = New System.Drawing.Point(51, 1)
		Me.btn3.Name = "btn3"
		Me.btn3.Size = New System.Drawing.Size(25, 25)
		Me.btn3.TabIndex = 8
		Me.btn3.Text = "3"
		'
		'btn2
		'
		Me.btn2.BackColor = System.Drawing.SystemColors.Info
		Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btn2.Location = New System.Drawing.Point(26, 1)
		Me.btn2.Name = "btn2"
		Me.btn2.Size = New System.Drawing.Size(25, 25)
		Me.btn2.TabIndex = 9
		Me.btn2.Text = "2"
		'
		'btnCancel
		'
		Me.btnCancel.BackColor = System.Drawing.SystemColors.Info
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.btnCancel.Location = New System.Drawing.Point(1, 76)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(100, 25)
		Me.btnCancel.TabIndex = 10
		Me.btnCancel.Text = "Cancel"
		'
		'PopUp
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(101, 101)
		Me.ControlBox = False
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btn2)
		Me.Controls.Add(Me.btn3)
		Me.Controls.Add(Me.btn4)
		Me.Controls.Add(Me.btn5)
		Me.Controls.Add(Me.btn6)
		Me.Controls.Add(Me.btn7)
		Me.Controls.Add(Me.btn8)
		Me.Controls.Add(Me.btn9)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btn1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PopUp"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Pick Number"
		Me.TransparencyKey = System.Drawing.Color.White
		Me.ResumeLayout(False)

	End Sub
End Class
