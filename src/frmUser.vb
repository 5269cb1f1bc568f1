' Runs a 9×9 Sudoku entry form: it builds 81 flat buttons in Panel1, lets the user fill them by a
' mouse pop-up or the keyboard, and checks or completes the grid on request. Each cell handler
' parses the cell number back from the button's name and uses it to index three 81-element arrays.
' UserSudokuMatrix blocks digit edits, UserSolvingSudokuMatrix holds the current grid, and
' PossibleNumberPerCell holds candidate strings. After each edit the code calls
' SetPossibleNumberPerCell, repaints the form, then redraws the candidates, because candidates are
' drawn straight onto the buttons and a repaint erases them. Load must run first, since it creates
' the buttons and sizes the arrays.
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing
Public Class frmUser

	''' <summary>
	''' Scratch reference to the button being built in SetForm; it is cleared once all 81 exist, and
	''' the handlers find their cell through sender.
	''' </summary>
	Private WithEvents cmd As System.Windows.Forms.Button

	Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.SetForm()

		SSize = 9
		Call InitializeMainMatrix()
		Call SetCells()

		' SSize ^ 2 - 1 gives 80 as the upper bound, so each array has 81 cells indexed 0 to 80,
		' row by row.
		ReDim UserSudokuMatrix(SSize ^ 2 - 1)
		ReDim UserSolvingSudokuMatrix(SSize ^ 2 - 1)
		ReDim PossibleNumberPerCell(SSize ^ 2 - 1)
		Call SetMainMatrixRelations()

		Me.cmdSolution.Enabled = True
		Me.chkShow.Enabled = True
	End Sub

	Private Sub SetForm()
		' i is the column and j the row of cell k; HStep and VStep add the extra gaps between 3×3
		' boxes.
		Dim i, j, HStep, VStep, HPos, VPos, k As Integer

		For k = 0 To 80
			' HStep gains 2 at columns 3 and 6 and is reset at each row end, so columns 0–2, 3–5
			' and 6–8 shift by 0, 2 and 4 px. For example, cell k = 4 (row 0, column 4) lands at x
			' = 3 + 4*35 + 2 = 145.
			If i Mod 9 = 3 Or i Mod 9 = 6 Then HStep = HStep + 2
			If j Mod 9 > 2 And j Mod 9 < 6 Then
				VStep = VStep + 2
			ElseIf j Mod 9 > 5 Then
				VStep = VStep + 4
			End If

			HPos = 3 + i * 35 + HStep
			VPos = 3 + j * 35 + VStep

			Me.cmd = New System.Windows.Forms.Button
			Me.cmd.BackColor = System.Drawing.Color.SeaShell
			Me.cmd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			' The names cmd1 to cmd81 are how a button is traced back to its cell: handlers strip
			' "cmd" and subtract 1.
			Me.cmd.Name = "cmd" & CStr(k + 1)
			Me.cmd.Location = New System.Drawing.Point(HPos, VPos)
			Me.cmd.Size = New System.Drawing.Size(35, 35)
			Me.cmd.TabStop = True
			Me.cmd.TabIndex = k + 1
			Me.cmd.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))

			AddHandler Me.cmd.KeyPress, AddressOf cmd_KeyPress
			AddHandler Me.cmd.MouseLeave, AddressOf cmd_MouseLeave
			AddHandler Me.cmd.MouseMove, AddressOf cmd_MouseMove
			AddHandler Me.cmd.MouseDown, AddressOf cmd_MouseDown

			i = i + 1
			' VStep is reset every cell and recomputed from the row alone. Row 8 gets 4 px, so the
			' last cell ends at 3 + 8*35 + 4 + 35 = 322, inside the 325 px panel.
			VStep = 0
			If i = 9 Then
				i = 0
				HStep = 0
				j = j + 1
			End If
			' Buttons are added in order k, so Panel1.Controls(k) is cell k, which all later
			' indexing by cell number relies on.
			Panel1.Controls.Add(Me.cmd)
			Panel1.SendToBack()
		Next
		Me.cmd = Nothing

	End Sub

	Private Sub cmd_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd.MouseMove
		Dim ButtonIndex As Integer
		Dim CellButton As System.Windows.Forms.Button
		CellButton = CType(sender, Button)
		ButtonIndex = CInt(Replace(CellButton.Name, "cmd", ""))

		' Candidates are drawn only while chkShow is checked and only on cells whose current value
		' is 0.
		If Me.chkShow.Checked Then
			If UserSolvingSudokuMatrix(ButtonIndex - 1) = 0 Then

				Dim G As Graphics = Panel1.Controls(ButtonIndex - 1).CreateGraphics()
				Dim PossibleNumbers As String = PossibleNumberPerCell(ButtonIndex - 1)

				' A digit is drawn when the candidate string contains it between asterisks. The
				' offsets 1, 11 and 22 form a 3×3 pad, so 1 goes at (1,1), 5 at (11,11) and 9 at
				' (22,22).
				If InStr(PossibleNumbers, "*1*") > 0 Then G.DrawString("1", Me.Font, Brushes.Blue, 1, 1)
				If InStr(PossibleNumbers, "*2*") > 0 Then G.DrawString("2", Me.Font, Brushes.Blue, 11, 1)
				If InStr(PossibleNumbers, "*3*") > 0 Then G.DrawString("3", Me.Font, Brushes.Blue, 22, 1)
				If InStr(PossibleNumbers, "*4*") > 0 Then G.DrawString("4", Me.Font, Brushes.Blue, 1, 11)
				If InStr(PossibleNumbers, "*5*") > 0 Then G.DrawString("5", Me.Font, Brushes.Blue, 11, 11)
				If InStr(PossibleNumbers, "*6*") > 0 Then G.DrawString("6", Me.Font, Brushes.Blue, 22, 11)
				If InStr(PossibleNumbers, "*7*") > 0 Then G.DrawString("7", Me.Font, Brushes.Blue, 1, 22)
				If InStr(PossibleNumbers, "*8*") > 0 Then G.DrawString("8", Me.Font, Brushes.Blue, 11, 22)
				If InStr(PossibleNumbers, "*9*") > 0 Then G.DrawString("9", Me.Font, Brushes.Blue, 22, 22)
				G.Dispose()
			End If
		End If
	End Sub

	Private Sub cmd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd.MouseLeave
		Dim ButtonIndex As Integer
		Dim CellButton As System.Windows.Forms.Button
		CellButton = CType(sender, Button)

		ButtonIndex = CInt(Replace(CellButton.Name, "cmd", ""))
		If Me.chkShow.Checked Then
			If UserSolvingSudokuMatrix(ButtonIndex - 1) = 0 Then

				Dim G As Graphics = Panel1.Controls(ButtonIndex - 1).CreateGraphics()
				Dim PossibleNumbers As String = PossibleNumberPerCell(ButtonIndex - 1)

				If InStr(PossibleNumbers, "*1*") > 0 Then G.DrawString("1", Me.Font, Brushes.Blue, 1, 1)
				If InStr(PossibleNumbers, "*2*") > 0 Then G.DrawString("2", Me.Font, Brushes.Blue, 11, 1)
				If InStr(PossibleNumbers, "*3*") > 0 Then G.DrawString("3", Me.Font, Brushes.Blue, 22, 1)
				If InStr(PossibleNumbers, "*4*") > 0 Then G.DrawString("4", Me.Font, Brushes.Blue, 1, 11)
				If InStr(PossibleNumbers, "*5*") > 0 Then G.DrawString("5", Me.Font, Brushes.Blue, 11, 11)
				If InStr(PossibleNumbers, "*6*") > 0 Then G.DrawString("6", Me.Font, Brushes.Blue, 22, 11)
				If InStr(PossibleNumbers, "*7*") > 0 Then G.DrawString("7", Me.Font, Brushes.Blue, 1, 22)
				If InStr(PossibleNumbers, "*8*") > 0 Then G.DrawString("8", Me.Font, Brushes.Blue, 11, 22)
				If InStr(PossibleNumbers, "*9*") > 0 Then G.DrawString("9", Me.Font, Brushes.Blue, 22, 22)
				G.Dispose()

			End If
		End If
		' Refresh repaints the form and wipes anything drawn through CreateGraphics, so
		' DrawPossibleNumbers must follow to put the candidates back on every empty cell.
		Me.Refresh()
		Call DrawPossibleNumbers()
	End Sub

	Private Sub cmd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd.MouseDown
		Dim ButtonIndex, Digit As Integer
		Dim CellButton As System.Windows.Forms.Button
		' Edits are skipped while the arrays do not exist yet, but Save is still enabled below.
		If UserSudokuMatrix Is Nothing = False Then
			CellButton = CType(sender, Button)
			ButtonIndex = CInt(Replace(CellButton.Name, "cmd", ""))

			Dim PopUpdlg As New PopUp
			Dim HPos, VPos As Integer

			PopUpdlg.Size = New System.Drawing.Size(107, 123)

			' The pop-up is placed 25 px left of and 60 px above the clicked button's offset,
			' added to the form's screen position.
			HPos = MyBase.Location.X + CellButton.Location.X
			VPos = MyBase.Location.Y + CellButton.Location.Y

			PopUpdlg.Location = New System.Drawing.Point(HPos - 25, VPos - 60)

			PopUpdlg.ShowDialog()
			PopUpdlg.Dispose()

			' SelectedNumber is read after the modal pop-up closes. A value from 1 to 9 writes the
			' cell, 0 clears it, and any other value leaves it unchanged.
			Select Case SelectedNumber
				Case 1 To 9
					' A cell with a nonzero UserSudokuMatrix entry keeps its digit, so neither
					' setting nor clearing by mouse touches it.
					If UserSudokuMatrix(ButtonIndex - 1) = 0 Then
						Digit = SelectedNumber
						CellButton.ForeColor = Color.Blue
						CellButton.Text = CStr(Digit)
						UserSolvingSudokuMatrix(ButtonIndex - 1) = Digit
						Call SetPossibleNumberPerCell()
					End If
				Case 0
					If UserSudokuMatrix(ButtonIndex - 1) = 0 Then
						CellButton.Text = ""
						UserSolvingSudokuMatrix(ButtonIndex - 1) = 0
						Call SetPossibleNumberPerCell()
						Panel1.Controls(ButtonIndex - 1).ForeColor = Color.Black
					End If
			End Select

			Me.Refresh()
			Call DrawPossibleNumbers()
		End If

		Me.btnSave.Enabled = True
		Me.lblResult.Text = ""
	End Sub

	Private Sub cmd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmd.KeyPress
		Dim ButtonIndex As Integer
		Dim CellButton As System.Windows.Forms.Button
		Dim Digit As Integer
		CellButton = CType(sender, Button)
		ButtonIndex = CInt(Replace(CellButton.Name, "cmd", ""))

		Select Case e.KeyChar
			Case "1"c To "9"c
				If UserSudokuMatrix(ButtonIndex - 1) = 0 Then
					' The key char is turned into its digit through a string, e.g. "7"c gives "7"
					' and then 7.
					Digit = CInt(CStr(e.KeyChar))
					CellButton.ForeColor = Color.Blue
					CellButton.Text = CStr(Digit)
					UserSolvingSudokuMatrix(ButtonIndex - 1) = Digit
					' Unlike mouse entry, typing also writes UserSudokuMatrix, so later digit
					' entry on that cell is blocked until Backspace clears it.
					UserSudokuMatrix(ButtonIndex - 1) = Digit
					Call SetPossibleNumberPerCell()
				End If
			' Backspace skips the lock check and zeroes both arrays for the cell.
			Case ControlChars.Back
				UserSudokuMatrix(ButtonIndex - 1) = 0
				CellButton.Text = ""
				UserSolvingSudokuMatrix(ButtonIndex - 1) = 0
				Call SetPossibleNumberPerCell()
				Panel1.Controls(ButtonIndex - 1).ForeColor = Color.Black
			' Any other key leaves the grid, the result label and the Save button as they are.
			Case Else
				Exit Sub
		End Select

		Me.Refresh()
		Call DrawPossibleNumbers()

		Me.lblResult.Text = ""
		Me.btnSave.Enabled = True
	End Sub

	Private Sub cmdSolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSolution.Click
		Dim Solved As Boolean
		Dim i, j As Integer
		Solved = True

		Call SetCheckSolutionForUser()

		' Cell index n maps to row Int(n / 9) and column n Mod 9, e.g. 40 gives row 4, column 4.
		' Any pair marked 1 in MainMatrix whose two cells are filled with the same digit makes the
		' grid fail.
		For i = 0 To 80
			For j = 0 To 80
				If MainMatrix(i, j) = 1 _
			 And CheckSolution(Int(i / 9), i Mod 9) = CheckSolution(Int(j / 9), j Mod 9) _
			 And CheckSolution(Int(i / 9), i Mod 9) <> 0 _
			 And CheckSolution(Int(j / 9), j Mod 9) <> 0 Then
					Solved = False
					' Exit For leaves only the inner loop; the outer loop keeps scanning, which
					' cannot turn Solved back to True.
					Exit For
				End If
			Next
		Next

		If Solved Then
			' When CheckOtherSolution returns True, the filled grid is read from CheckSolution.
			If CheckOtherSolution() = True Then
				' Only empty buttons get solution digits, in black, so the user's blue entries
				' stay visible.
				For i = 0 To 80
					If Panel1.Controls(i).Text = "" Then
						Panel1.Controls(i).ForeColor = Color.Black
						Panel1.Controls(i).Text = CStr(CheckSolution(Int(i / 9), i Mod 9))
					End If
				Next
				Me.chkShow.Checked = False
				Me.chkShow.Enabled = False
				Me.lblResult.Text = ""
				Me.cmdClear.Enabled = True
				Me.cmdPrint.Enabled = True
				' Copying the current grid into UserSudokuMatrix makes every entered digit block
				' later mouse and keyboard digit entry.
				For j = 0 To 80
					UserSudokuMatrix(j) = UserSolvingSudokuMatrix(j)
				Next
			Else
				Me.lblResult.ForeColor = Color.Red
				Me.lblResult.Text = "This Sudoku can't be solved!!!!"
			End If
		Else
			' Clear is enabled on this failure path too, so the user can start over.
			Me.lblResult.ForeColor = Color.Red
			Me.lblResult.Text = "This Sudoku can't be solved!!!!"
			Me.cmdClear.Enabled = True
		End If
	End Sub

	Private Sub chkShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShow.CheckedChanged
		' Candidates are recomputed before drawing, so turning the option on shows the current
		' grid's candidates.
		Call SetPossibleNumberPerCell()
		Call DrawPossibleNumbers()
		Me.lblResult.Text = ""
	End Sub

	Private Sub DrawPossibleNumbers()
		If Me.chkShow.Checked Then
			Dim i As Integer
			For i = 0 To 80
				If UserSolvingSudokuMatrix(i) = 0 Then

					Dim G As Graphics = Panel1.Controls(i).CreateGraphics()
					Dim PossibleNumbers As String = PossibleNumberPerCell(i)

					If InStr(PossibleNumbers, "*1*") > 0 Then G.DrawString("1", Me.Font, Brushes.Blue, 1, 1)
					If InStr(PossibleNumbers, "*2*") > 0 Then G.DrawString("2", Me.Font, Brushes.Blue, 11, 1)
					If InStr(PossibleNumbers, "*3*") > 0 Then G.DrawString("3", Me.Font, Brushes.Blue, 22, 1)
					If InStr(PossibleNumbers, "*4*") > 0 Then G.DrawString("4", Me.Font, Brushes.Blue, 1, 11)
					If InStr(PossibleNumbers, "*5*") > 0 Then G.DrawString("5", Me.Font, Brushes.Blue, 11, 11)
					If InStr(PossibleNumbers, "*6*") > 0 Then G.DrawString("6", Me.Font, Brushes.Blue, 22, 11)
					If InStr(PossibleNumbers, "*7*") > 0 Then G.DrawString("7", Me.Font, Brushes.Blue, 1, 22)
					If InStr(PossibleNumbers, "*8*") > 0 Then G.DrawString("8", Me.Font, Brushes.Blue, 11, 22)
					If InStr(PossibleNumbers, "*9*") > 0 Then G.DrawString("9", Me.Font, Brushes.Blue, 22, 22)

					G.Dispose()
				End If
			Next
		Else
			' With the option off, a repaint is enough to erase candidates drawn earlier.
			Me.Refresh()
		End If
	End Sub

	Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
		Dim i As Integer
		' Both arrays are zeroed, which also removes the locks set by typing, solving or loading.
		For i = 0 To 80
			Panel1.Controls(i).ForeColor = Color.Black
			Panel1.Controls(i).Text = ""
			UserSudokuMatrix(i) = 0
			UserSolvingSudokuMatrix(i) = 0
		Next
		Call SetPossibleNumberPerCell()
		Me.cmdPrint.Enabled = False
		Me.lblResult.Text = ""
	End Sub

	Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		Dim PrintDlg As New frmPrint(0, 0)
		PrintDlg.ShowDialog()
		PrintDlg.Dispose()
	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		' Save and Load open the same dialog and differ only in the Load_Save value set before it
		' is shown.
		Load_Save = "Save"
		Dim LoadSaveDlg As New LoadSave
		LoadSaveDlg.ShowDialog()
		LoadSaveDlg.Dispose()
	End Sub

	Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
		Dim i As Integer
		Load_Save = "Load"
		Dim LoadSaveDlg As New LoadSave
		LoadSaveDlg.ShowDialog()
		LoadSaveDlg.Dispose()
		' Save stays enabled only when Selectedfile is set after the dialog closes.
		Me.btnSave.Enabled = Selectedfile
		If Selectedfile Then
			' The loaded grid is solved as Solution does, so that printing has its solution.
			Call SetCheckSolutionForUser()
			Call CheckOtherSolution()
			' Loaded values are shown in blue, and empty cells have their text cleared.
			For i = 0 To 80
				If UserSolvingSudokuMatrix(i) <> 0 Then
					Panel1.Controls(i).ForeColor = Color.Blue
					Panel1.Controls(i).Text = CStr(UserSolvingSudokuMatrix(i))
				Else
					Panel1.Controls(i).Text = ""
				End If
			Next
			Me.cmdPrint.Enabled = True
		End If
	End Sub

	Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
		Dim url As Object
		' The address comes from a registry lookup, with a fixed fallback when the lookup returns
		' an empty string.
		url = Registry.regGetBuyURL("Drarilin-Software-Manufaktur", "Print Sudoku", "0")
		If url = "" Then
			url = "https://www.regnow.com/softsell/nph-softsell.cgi?item=14909-1"
		End If

		' xdg-open is started with the address as its argument, so the desktop's default handler
		' opens it.
		Process.Start("xdg-open", url)
	End Sub
End Class
