' Runs the main window of a 9x9 Sudoku game. It builds the grid as 81 flat buttons, generates a
' puzzle through the class's matrix routines, and takes digits from a popup or the keyboard. Three
' 81-entry arrays, indexed row by row, are shared: UserSudokuMatrix holds the givens (0 for
' empty), UserSolvingSudokuMatrix holds the givens plus the player's entries, and SudokuMatrix
' holds the solution used by check and solution. Each button is named "cmd" plus its 1-based cell
' number and sits at the same 0-based position in Panel1.Controls, so SetForm must run before any
' code that indexes those controls. Candidate digits are painted straight onto the buttons and are
' lost on every repaint, so they are drawn again after refreshes and pointer moves.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Public Class frmMain

    ''' <summary>
    ''' Creates only the designer controls. The 81 grid buttons are added later by SetForm during
    ''' Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Scratch reference used only while SetForm builds the cells. Each cell's handlers come from
    ''' AddHandler, and the field is cleared once the grid is built.
    ''' </summary>
    Private WithEvents cmd As System.Windows.Forms.Button
    ''' <summary>
    ''' Difficulty index taken from cbLevel when a puzzle is generated.
    ''' </summary>
    Public Level As Integer
    ''' <summary>
    ''' 1-based number of the cell the pointer last left. It stays 0 until the first MouseLeave, and
    ''' 0 means no earlier cell.
    ''' </summary>
    Public FromCell As Integer

    ''' <summary>
    ''' Generation runs before the level box is set to "Random", so the first puzzle uses whatever
    ''' index the box holds at that moment.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetForm()
        GenerateNewSudoku()
        cbLevel.SelectedItem = "Random"
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        GenerateNewSudoku()
    End Sub
    ''' <summary>
    ''' Each step must follow the previous one: the matrices are built, the givens are chosen for
    ''' the level, the working grid is copied from them, and then the buttons show the result. The
    ''' progress bar advances once per stage and goes back to 0 at the end.
    ''' </summary>
    Private Sub GenerateNewSudoku()
        pbGenerate.Value = 0
        SSize = 9

        InitializeMainMatrix()
        pbGenerate.PerformStep()

        SetCells()
        pbGenerate.PerformStep()

        SetMainMatrixRelations()
        pbGenerate.PerformStep()

        Level = cbLevel.SelectedIndex
        SetSudokuMatrix(Level)
        pbGenerate.PerformStep()

        SetUserSudoku()
        pbGenerate.PerformStep()

        FillCellContent()
        cmdRestart.Enabled = True
        frmCheck.Enabled = True
        cmdSolution.Enabled = True
        chkShow.Enabled = True
        chkShow.Checked = False
        cmdPrint.Enabled = True
        Me.Refresh()
        pbGenerate.Value = 0
        btnSave.Enabled = True

    End Sub
    ''' <summary>
    ''' Copies the givens into the working grid, clears every earlier entry, and counts the givens.
    ''' The check result uses that count to tell when all 81 cells are filled.
    ''' </summary>
    Private Sub SetUserSudoku()

        lblResult.Text = ""
        SudokuMatrixStartNumbers = 0
        Dim MatrixIndex As Integer
        'Build Solving Matrix and reset Userinput
        For MatrixIndex = 0 To 80
            If UserSudokuMatrix(MatrixIndex) <> 0 Then
                SudokuMatrixStartNumbers += 1
                UserSolvingSudokuMatrix(MatrixIndex) = UserSudokuMatrix(MatrixIndex)
            Else
                UserSolvingSudokuMatrix(MatrixIndex) = 0
            End If
        Next

    End Sub
    ''' <summary>
    ''' Shows only the givens, in black. Black also removes the blue or red left by earlier entries
    ''' and checks.
    ''' </summary>
    Private Sub FillCellContent()
        Dim CellIndex As Integer

        For CellIndex = 0 To 80
            Panel1.Controls(CellIndex).ForeColor = Color.Black
            If UserSudokuMatrix(CellIndex) <> 0 Then
                Panel1.Controls(CellIndex).Text = UserSudokuMatrix(CellIndex)
            Else
                Panel1.Controls(CellIndex).Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lays out the cells row by row. Column and Row start at 0 and wrap after nine columns, so
    ''' control i in Panel1 is cell i.
    ''' </summary>
    Private Sub SetForm()
        Dim Column, Row As Integer
        Dim GapX, GapY, CellX, CellY As Integer
        Dim CellIndex As Integer

        For CellIndex = 0 To 80
            ' Extra 2 pixels are added before columns 3 and 6, and GapX is reset at the end of
            ' each row. GapY is recomputed per cell: rows 3-5 get 2 pixels and rows 6-8 get 4.
            ' Example: cell 40 (row 4, column 4) lands at 3 + 4*35 + 2 = 145 on both axes.
            If Column Mod 9 = 3 Or Column Mod 9 = 6 Then GapX += 2
            If Row Mod 9 > 2 And Row Mod 9 < 6 Then GapY += 2 Else If Row Mod 9 > 5 Then GapY += 4
            CellX = 3 + Column * 35 + GapX
            CellY = 3 + Row * 35 + GapY

            cmd = New Button
            cmd.BackColor = Color.SeaShell
            cmd.FlatStyle = FlatStyle.Flat
            ' Later handlers parse this name back into the 1-based cell number. For example,
            ' "cmd12" is row 1, column 2, at array index 11.
            cmd.Name = "cmd" & (CellIndex + 1)
            cmd.Location = New System.Drawing.Point(CellX, CellY)
            cmd.Size = New System.Drawing.Size(35, 35)
            cmd.TabStop = True
            cmd.TabIndex = CellIndex + 1
            cmd.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            AddHandler cmd.KeyPress, AddressOf cmd_KeyPress
            AddHandler cmd.MouseLeave, AddressOf cmd_MouseLeave
            AddHandler cmd.MouseMove, AddressOf cmd_MouseMove
            AddHandler cmd.MouseDown, AddressOf cmd_MouseDown
            Column += 1
            GapY = 0
            If Column = 9 Then
                Column = 0
                GapX = 0
                Row += 1
            End If
            Me.Panel1.Controls.Add(cmd)
            Me.Panel1.SendToBack()
        Next CellIndex
        ' Clearing the WithEvents field detaches its Handles-clause handlers from the last button
        ' built, so every cell keeps only the handlers added above.
        cmd = Nothing

    End Sub

    ''' <summary>
    ''' Draws the candidate digits on the cell under the pointer. When the pointer has come from
    ''' another cell, it draws them on that cell again too.
    ''' </summary>
    Private Sub cmd_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd.MouseMove
        Dim obcmd As Button
        Dim tmpCellIndex As Integer

        obcmd = CType(sender, Button)
        ' The number left after "cmd" is removed is converted implicitly to an Integer.
        tmpCellIndex = Replace(obcmd.Name, "cmd", "")
        If FromCell <> tmpCellIndex Then
            If FromCell <> Nothing Then
                SetPossibleNumberTwoCells(FromCell)
            End If
        End If
        SetPossibleNumberTwoCells(tmpCellIndex)
    End Sub
    ''' <summary>
    ''' Takes a 1-based cell number. It paints the candidates only when hints are on and the cell is
    ''' empty in the working grid.
    ''' </summary>
    Private Sub SetPossibleNumberTwoCells(ByVal CellIndex As Integer)
        If chkShow.Checked = True Then
            If UserSolvingSudokuMatrix(CellIndex - 1) = 0 Then
                Dim g As Graphics = Panel1.Controls(CellIndex - 1).CreateGraphics
                ' A digit counts as a candidate when it appears wrapped in asterisks, such as
                ' "*5*", in the cell's candidate string.
                Dim tmpPossibleNumbers As String = PossibleNumberPerCell(CellIndex - 1)
                If InStr(tmpPossibleNumbers, "*1*") > 0 Then
                    ' The nine digits sit on a 3x3 layout at offsets 1, 11 and 22 pixels inside
                    ' the 35-pixel button.
                    g.DrawString("1", Me.Font, Brushes.Blue, 1, 1)
                End If
                If InStr(tmpPossibleNumbers, "*2*") > 0 Then
                    g.DrawString("2", Me.Font, Brushes.Blue, 11, 1)
                End If
                If InStr(tmpPossibleNumbers, "*3*") > 0 Then
                    g.DrawString("3", Me.Font, Brushes.Blue, 22, 1)
                End If
                If InStr(tmpPossibleNumbers, "*4*") > 0 Then
                    g.DrawString("4", Me.Font, Brushes.Blue, 1, 11)
                End If
                If InStr(tmpPossibleNumbers, "*5*") > 0 Then
                    g.DrawString("5", Me.Font, Brushes.Blue, 11, 11)
                End If
                If InStr(tmpPossibleNumbers, "*6*") > 0 Then
                    g.DrawString("6", Me.Font, Brushes.Blue, 22, 11)
                End If
                If InStr(tmpPossibleNumbers, "*7*") > 0 Then
                    g.DrawString("7", Me.Font, Brushes.Blue, 1, 22)
                End If
                If InStr(tmpPossibleNumbers, "*8*") > 0 Then
                    g.DrawString("8", Me.Font, Brushes.Blue, 11, 22)
                End If
                If InStr(tmpPossibleNumbers, "*9*") > 0 Then
                    g.DrawString("9", Me.Font, Brushes.Blue, 22, 22)
                End If
                g.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the cell being left, so the next MouseMove can repaint its hints.
    ''' </summary>
    Private Sub cmd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd.MouseLeave
        Dim obcmd As Button
        Dim tmpCellIndex As Integer

        obcmd = CType(sender, Button)
        tmpCellIndex = Replace(obcmd.Name, "cmd", "")
        If FromCell <> tmpCellIndex Then FromCell = tmpCellIndex
    End Sub
    ''' <summary>
    ''' Only non-given cells open the popup. Givens keep their value, but the result label is
    ''' cleared for them too.
    ''' </summary>
    Private Sub cmd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd.MouseDown
        Dim tmpUserInput As Integer
        Dim MatrixIndex As Integer
        Dim StartPosX, StartPosY As Integer

        If Not UserSudokuMatrix Is Nothing Then
            Dim obcmd As Button
            Dim popup As PopUp
            obcmd = CType(sender, Button)
            MatrixIndex = Replace(obcmd.Name, "cmd", "")
            If UserSudokuMatrix(MatrixIndex - 1) = 0 Then
                obcmd.BackColor = Color.Aqua
                popup = New PopUp
                popup.Size = New Size(107, 123)
                ' The popup is placed relative to the form's corner plus the button's offset,
                ' shifted up and to the left of the cell.
                StartPosX = Me.Location.X + obcmd.Location.X
                StartPosY = Me.Location.Y + obcmd.Location.Y
                popup.Location = New Point(StartPosX - 25, StartPosY - 60)
                popup.ShowDialog()
                popup.Dispose()
                obcmd.BackColor = Color.White

                ' SelectedNumber is read after the dialog closes. Values 1 to 9 enter a blue
                ' digit, 0 clears the cell, and any other value leaves it as it was.
                Select Case SelectedNumber
                    Case 1 To 9
                        If UserSudokuMatrix(MatrixIndex - 1) = 0 Then
                            tmpUserInput = SelectedNumber
                            obcmd.ForeColor = Color.Blue
                            obcmd.Text = tmpUserInput
                            UserSolvingSudokuMatrix(MatrixIndex - 1) = tmpUserInput
                            ' Candidates are worked out again from the changed working grid before
                            ' they are redrawn below.
                            SetPossibleNumberPerCell()
                        End If
                    Case 0
                        If UserSudokuMatrix(MatrixIndex - 1) = 0 Then
                            obcmd.Text = ""
                            UserSolvingSudokuMatrix(MatrixIndex - 1) = 0
                            SetPossibleNumberPerCell()
                            Panel1.Controls(MatrixIndex - 1).ForeColor = Color.Black
                        End If
                End Select
            End If
            btnSave.Enabled = True
            Me.Refresh()
            ' Refresh wipes the painted hints, so they are drawn again right after it.
            DrawPossibleNumbers()
        End If
        lblResult.Text = ""
    End Sub

    ''' <summary>
    ''' Works like the popup path: a digit key enters the digit and Backspace clears the cell. Given
    ''' cells ignore both.
    ''' </summary>
    Private Sub cmd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmd.KeyPress
        Dim tmpUserInput As Integer
        Dim MatrixIndex As Integer
        Dim obcmd As Button
        obcmd = CType(sender, Button)
        MatrixIndex = Replace(obcmd.Name, "cmd", "")

        Select Case e.KeyChar
            ' Strings are compared by character, so only the digits "1" to "9" match.
            Case "1" To "9"
                If UserSudokuMatrix(MatrixIndex - 1) = 0 Then
                    tmpUserInput = CInt(CStr(e.KeyChar))
                    obcmd.ForeColor = Color.Blue
                    obcmd.Text = tmpUserInput
                    UserSolvingSudokuMatrix(MatrixIndex - 1) = tmpUserInput
                    SetPossibleNumberPerCell()
                End If
            Case ControlChars.Back
                If UserSudokuMatrix(MatrixIndex - 1) = 0 Then
                    obcmd.Text = ""
                    UserSolvingSudokuMatrix(MatrixIndex - 1) = 0
                    SetPossibleNumberPerCell()
                    Panel1.Controls(MatrixIndex - 1).ForeColor = Color.Black
                End If
            Case Else
                ' Other keys return early, so they neither repaint the grid nor clear the result
                ' label.
                Exit Sub
        End Select
        Me.Refresh()
        DrawPossibleNumbers()

        lblResult.Text = ""
    End Sub

    ''' <summary>
    ''' After confirmation, the working grid returns to the givens, candidates are recalculated, and
    ''' any solution view is undone by enabling hints again.
    ''' </summary>
    Private Sub cmdRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestart.Click
        Dim Answer As MsgBoxResult
        Answer = MsgBox("Do you want to restart this Sudoku?", MsgBoxStyle.YesNo, "Restart Sudoku")
        If Answer = MsgBoxResult.Yes Then
            SetUserSudoku()
            SetPossibleNumberPerCell()
            FillCellContent()
            chkShow.Enabled = True
            chkShow.Checked = False
            Me.Refresh()
            lblResult.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Compares only the player's own non-empty entries with the solution. Wrong cells turn red,
    ''' and that colour stays until the cell is cleared or the grid is refilled.
    ''' </summary>
    Private Sub frmCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmCheck.Click
        Dim GoodCells As Boolean = True
        Dim GoodMatrix As Integer
        Dim WrongMatrix As Integer
        Dim MatrixIndex As Integer

        For MatrixIndex = 0 To 80
            If UserSolvingSudokuMatrix(MatrixIndex) <> 0 And UserSudokuMatrix(MatrixIndex) = 0 Then
                If UserSolvingSudokuMatrix(MatrixIndex) = SudokuMatrix(MatrixIndex) Then
                    GoodMatrix += 1
                Else
                    Panel1.Controls(MatrixIndex).ForeColor = Color.Red
                    WrongMatrix += 1
                    GoodCells = False
                End If
            End If
        Next
        If GoodCells Then
            ' Givens are counted as correct. For example, 30 givens and 40 correct entries give 81
            ' - 70 = 11 cells left.
            If GoodMatrix + SudokuMatrixStartNumbers = 81 Then
                lblResult.ForeColor = Color.Blue
                lblResult.Text = "YOU've SOLVED THIS SUDOKU. BRAVO!!!!!!"
            Else
                lblResult.ForeColor = Color.Blue
                lblResult.Text = "You're doing well. You have " & 81 - (GoodMatrix + SudokuMatrixStartNumbers) & " left."
            End If

        Else
            lblResult.ForeColor = Color.Red
            lblResult.Text = "Wrong values in marked cells!!!"
        End If
    End Sub

    ''' <summary>
    ''' Fills every non-given cell from the solution in blue. Hints are switched off and disabled
    ''' because no empty cells remain.
    ''' </summary>
    Private Sub cmdSolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSolution.Click
        Dim MatrixIndex As Integer

        For MatrixIndex = 0 To 80
            If UserSudokuMatrix(MatrixIndex) = 0 Then
                UserSolvingSudokuMatrix(MatrixIndex) = SudokuMatrix(MatrixIndex)
                Panel1.Controls(MatrixIndex).ForeColor = Color.Blue
                Panel1.Controls(MatrixIndex).Text = SudokuMatrix(MatrixIndex)
                chkShow.Checked = False
                chkShow.Enabled = False
            End If
        Next
        lblResult.Text = ""
    End Sub

    ''' <summary>
    ''' Candidates are recalculated before drawing, so they match the current entries when hints are
    ''' turned on.
    ''' </summary>
    Private Sub chkShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShow.CheckedChanged
        SetPossibleNumberPerCell()
        DrawPossibleNumbers()
        lblResult.Text = ""
    End Sub
    ''' <summary>
    ''' Paints the candidates on every empty cell while hints are on. When hints are off, the
    ''' repaint erases any digits painted earlier.
    ''' </summary>
    Private Sub DrawPossibleNumbers()
        If chkShow.Checked = True Then
            Dim MatrixIndex As Integer
            For MatrixIndex = 0 To 80
                If UserSolvingSudokuMatrix(MatrixIndex) = 0 Then
                    Dim g As Graphics = Panel1.Controls(MatrixIndex).CreateGraphics
                    Dim tmpPossibleNumbers As String = PossibleNumberPerCell(MatrixIndex)
                    If InStr(tmpPossibleNumbers, "*1*") > 0 Then
                        g.DrawString("1", Me.Font, Brushes.Blue, 1, 1)
                    End If
                    If InStr(tmpPossibleNumbers, "*2*") > 0 Then
                        g.DrawString("2", Me.Font, Brushes.Blue, 11, 1)
                    End If
                    If InStr(tmpPossibleNumbers, "*3*") > 0 Then
                        g.DrawString("3", Me.Font, Brushes.Blue, 22, 1)
                    End If
                    If InStr(tmpPossibleNumbers, "*4*") > 0 Then
                        g.DrawString("4", Me.Font, Brushes.Blue, 1, 11)
                    End If
                    If InStr(tmpPossibleNumbers, "*5*") > 0 Then
                        g.DrawString("5", Me.Font, Brushes.Blue, 11, 11)
                    End If
                    If InStr(tmpPossibleNumbers, "*6*") > 0 Then
                        g.DrawString("6", Me.Font, Brushes.Blue, 22, 11)
                    End If
                    If InStr(tmpPossibleNumbers, "*7*") > 0 Then
                        g.DrawString("7", Me.Font, Brushes.Blue, 1, 22)
                    End If
                    If InStr(tmpPossibleNumbers, "*8*") > 0 Then
                        g.DrawString("8", Me.Font, Brushes.Blue, 11, 22)
                    End If
                    If InStr(tmpPossibleNumbers, "*9*") > 0 Then
                        g.DrawString("9", Me.Font, Brushes.Blue, 22, 22)
                    End If
                    g.Dispose()
                End If
            Next
        Else
            Me.Refresh()
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Opens the print dialog with the current level index.
        Dim printForm As New frmPrint(0, cbLevel.SelectedIndex)
        printForm.ShowDialog()
        printForm.Dispose()
    End Sub


    ''' <summary>
    ''' Painted hints are lost when the window is covered, so they are drawn again when the window
    ''' regains focus.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        DrawPossibleNumbers()
    End Sub

    Private Sub frmMain_ContextMenuChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ContextMenuChanged
        DrawPossibleNumbers()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Load_Save tells the shared LoadSave dialog which mode to open in.
        Load_Save = "Save"
        Dim LoadSave As New LoadSave
        LoadSave.ShowDialog()
        LoadSave.Dispose()
    End Sub

    ''' <summary>
    ''' Selectedfile, read after the dialog closes, decides whether the grid is rebuilt from the
    ''' loaded arrays.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Load_Save = "Load"
        Dim LoadSave As New LoadSave
        LoadSave.ShowDialog()
        LoadSave.Dispose()
        If btnSave.Enabled = False Then
            btnSave.Enabled = Selectedfile
        End If
        If Selectedfile = True Then
            Dim MatrixIndex As Integer
            ' The loaded givens are solved (SetCheckSolution sets no cell for row -1), so that
            ' check and solution judge the loaded puzzle.
            SetCheckSolution(-1, -1, 0)
            CheckOtherSolution()
            SudokuMatrixStartNumbers = 0
            For MatrixIndex = 0 To 80
                ' The row is the index divided by 9 and rounded down, and the column is the
                ' remainder. For example, index 17 gives 17/9 = 1.89, so row 1 and column 8.
                SudokuMatrix(MatrixIndex) = CheckSolution(Int(MatrixIndex / 9), MatrixIndex Mod 9)
                ' The given count is rebuilt here because the check result depends on it. Givens
                ' show in black, player entries in blue, and empty cells as blank.
                If UserSudokuMatrix(MatrixIndex) <> 0 Then
                    SudokuMatrixStartNumbers += 1
                    Panel1.Controls(MatrixIndex).ForeColor = Color.Black
                    Panel1.Controls(MatrixIndex).Text = UserSudokuMatrix(MatrixIndex)
                ElseIf UserSudokuMatrix(MatrixIndex) = 0 And UserSolvingSudokuMatrix(MatrixIndex) <> 0 Then
                    Panel1.Controls(MatrixIndex).ForeColor = Color.Blue
                    Panel1.Controls(MatrixIndex).Text = UserSolvingSudokuMatrix(MatrixIndex)
                Else 'UserSudokuMatrix = 0 AndAlso UserSolvingSudokuMatrix = 0
                    Panel1.Controls(MatrixIndex).Text = ""
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Moving over the form, outside the cells, also repaints the hints.
    ''' </summary>
    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        DrawPossibleNumbers()


    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        ' The value is kept as Object, so the empty-string test and Process.Start below are bound
        ' at run time.
        Dim url As Object
        url = Registry.regGetBuyURL("Drarilin-Software-Manufaktur", "Print Sudoku", "0")
        ' An empty registry value falls back to the built-in address. xdg-open hands it to the
        ' desktop's web browser.
        If url = "" Then
            url = "https://www.regnow.com/softsell/nph-softsell.cgi?item=YOUR-ITEM-ID"
        End If

        System.Diagnostics.Process.Start("xdg-open", url)

    End Sub
End Class
