Partial Class frmPrint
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrint))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbNumberOfPages = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbLevel = New System.Windows.Forms.ComboBox
        Me.chkLastSudoku = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkIncludeSolution = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkPossibleNumbers = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbSudokuPerPage = New System.Windows.Forms.ComboBox
        Me.cmdPageSetup = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pbSolution = New System.Windows.Forms.PictureBox
        Me.pbNumbers = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.pbMainPage = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select your print format"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightCyan
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select number of sudokus per page"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightCyan
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Number of Pages"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightCyan
        Me.Panel1.Controls.Add(Me.cbNumberOfPages)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cbLevel)
        Me.Panel1.Controls.Add(Me.chkLastSudoku)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkIncludeSolution)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chkPossibleNumbers)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cbSudokuPerPage)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmdPageSetup)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Location = New System.Drawing.Point(8, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 206)
        Me.Panel1.TabIndex = 4
        '
        'cbNumberOfPages
        '
        Me.cbNumberOfPages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbNumberOfPages.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cbNumberOfPages.Location = New System.Drawing.Point(116, 49)
        Me.cbNumberOfPages.Name = "cbNumberOfPages"
        Me.cbNumberOfPages.Size = New System.Drawing.Size(48, 21)
        Me.cbNumberOfPages.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(172, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Level"
        '
        'cbLevel
        '
        Me.cbLevel.BackColor = System.Drawing.Color.Azure
        Me.cbLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbLevel.Items.AddRange(New Object() {"Random", "Easy", "Medium", "Hard"})
        Me.cbLevel.Location = New System.Drawing.Point(215, 50)
        Me.cbLevel.Name = "cbLevel"
        Me.cbLevel.Size = New System.Drawing.Size(96, 21)
        Me.cbLevel.TabIndex = 90
        '
        'chkLastSudoku
        '
        Me.chkLastSudoku.Location = New System.Drawing.Point(10, 176)
        Me.chkLastSudoku.Name = "chkLastSudoku"
        Me.chkLastSudoku.Size = New System.Drawing.Size(16, 16)
        Me.chkLastSudoku.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightCyan
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(31, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Include last generated sudoku"
        '
        'chkIncludeSolution
        '
        Me.chkIncludeSolution.Location = New System.Drawing.Point(10, 142)
        Me.chkIncludeSolution.Name = "chkIncludeSolution"
        Me.chkIncludeSolution.Size = New System.Drawing.Size(16, 16)
        Me.chkIncludeSolution.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightCyan
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(282, 27)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Include solutions for  sudoku(s) at the bottom of the page"
        '
        'chkPossibleNumbers
        '
        Me.chkPossibleNumbers.Location = New System.Drawing.Point(10, 111)
        Me.chkPossibleNumbers.Name = "chkPossibleNumbers"
        Me.chkPossibleNumbers.Size = New System.Drawing.Size(16, 16)
        Me.chkPossibleNumbers.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightCyan
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Include possible numbers in empty cells"
        '
        'cbSudokuPerPage
        '
        Me.cbSudokuPerPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbSudokuPerPage.Items.AddRange(New Object() {"1", "2", "4", "6"})
        Me.cbSudokuPerPage.Location = New System.Drawing.Point(224, 79)
        Me.cbSudokuPerPage.Name = "cbSudokuPerPage"
        Me.cbSudokuPerPage.Size = New System.Drawing.Size(48, 21)
        Me.cbSudokuPerPage.TabIndex = 2
        '
        'cmdPageSetup
        '
        Me.cmdPageSetup.BackColor = System.Drawing.Color.Azure
        Me.cmdPageSetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPageSetup.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdPageSetup.Location = New System.Drawing.Point(7, 7)
        Me.cmdPageSetup.Name = "cmdPageSetup"
        Me.cmdPageSetup.Size = New System.Drawing.Size(88, 24)
        Me.cmdPageSetup.TabIndex = 0
        Me.cmdPageSetup.Text = "Page Setup"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Azure
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 40)
        Me.Panel4.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightCyan
        Me.Panel2.Controls.Add(Me.pbSolution)
        Me.Panel2.Controls.Add(Me.pbNumbers)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.pbMainPage)
        Me.Panel2.Location = New System.Drawing.Point(336, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 206)
        Me.Panel2.TabIndex = 5
        '
        'pbSolution
        '
        Me.pbSolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbSolution.Location = New System.Drawing.Point(136, 160)
        Me.pbSolution.Name = "pbSolution"
        Me.pbSolution.Size = New System.Drawing.Size(88, 32)
        Me.pbSolution.TabIndex = 3
        Me.pbSolution.TabStop = False
        '
        'pbNumbers
        '
        Me.pbNumbers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbNumbers.Location = New System.Drawing.Point(142, 10)
        Me.pbNumbers.Name = "pbNumbers"
        Me.pbNumbers.Size = New System.Drawing.Size(72, 72)
        Me.pbNumbers.TabIndex = 2
        Me.pbNumbers.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Preview"
        '
        'pbMainPage
        '
        Me.pbMainPage.BackColor = System.Drawing.Color.LightCyan
        Me.pbMainPage.Location = New System.Drawing.Point(16, 36)
        Me.pbMainPage.Name = "pbMainPage"
        Me.pbMainPage.Size = New System.Drawing.Size(108, 152)
        Me.pbMainPage.TabIndex = 0
        Me.pbMainPage.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdCancel)
        Me.Panel3.Controls.Add(Me.cmdPrint)
        Me.Panel3.Location = New System.Drawing.Point(8, 248)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(560, 40)
        Me.Panel3.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Azure
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(289, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Azure
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(185, 8)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(88, 24)
        Me.cmdPrint.TabIndex = 6
        Me.cmdPrint.Text = "Print"
        '
        'frmPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(196, Byte), CType(205, Byte), CType(213, Byte))
        Me.ClientSize = New System.Drawing.Size(576, 294)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(rm.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPossibleNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeSolution As System.Windows.Forms.CheckBox
    Friend WithEvents chkLastSudoku As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbNumberOfPages As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbSudokuPerPage As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbLevel As System.Windows.Forms.ComboBox
    Friend WithEvents pbNumbers As System.Windows.Forms.PictureBox
    Friend WithEvents pbSolution As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdPageSetup As System.Windows.Forms.Button
    Friend WithEvents pbMainPage As System.Windows.Forms.PictureBox
End Class
