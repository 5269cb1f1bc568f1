''' <summary>
''' Plays generated puzzles through Play on the main window while reading the shared matrices:
''' SudokuMatrix holds the full solution, UserSudokuMatrix holds the givens with 0 in open cells,
''' and UserSolvingSudokuMatrix holds the grid being played. The tests cover generation at every
''' level, entering and clearing digits, the possible-numbers display, the check and solution
''' buttons, and restarting.
''' </summary>
<TestFixture>
Public Class PlayTests

    ''' <summary>
    ''' Compares each cell's given-ness with the wanted kind, so True finds the first given and
    ''' False the first open cell; it returns -1 when there is none.
    ''' </summary>
    Private Function FirstCell(ByVal given As Boolean) As Integer
        For i As Integer = 0 To 80
            If (UserSudokuMatrix(i) <> 0) = given Then Return i
        Next
        Return -1
    End Function

    <Test>
    Public Sub NewPuzzleAtEachLevelIsAFullSolutionWithOneWayToSolveIt()
        Play(Sub(m)
                 For level As Integer = 0 To 3
                     m.cbLevel.SelectedIndex = level
                     m.cmdNew.PerformClick()
                     For i As Integer = 0 To 80
                         ' Every solution cell has only its own digit as candidate, which proves
                         ' the stored solution is a valid full grid.
                         Assert.That(Candidates(SudokuMatrix, i), [Is].EqualTo("*" & SudokuMatrix(i) & "*"), "solution cell " & i)
                         Assert.That(m.Panel1.Controls(i).Text, [Is].EqualTo(If(UserSudokuMatrix(i) = 0, "", CStr(SudokuMatrix(i)))), "shown cell " & i)
                     Next
                     For i As Integer = 0 To 80
                         If UserSudokuMatrix(i) = 0 Then
                             For v As Integer = 1 To 9
                                 ' Only digits that fit the givens' peers and differ from the
                                 ' solution are tried, passed by row i \ 9 and column i Mod 9
                                 ' (cell 40 is row 4, column 4). CheckOtherSolution must then
                                 ' report no other completion, so the puzzle has one solution.
                                 If v <> SudokuMatrix(i) AndAlso InStr(Candidates(UserSudokuMatrix, i), "*" & v & "*") > 0 Then
                                     SetCheckSolution(i \ 9, i Mod 9, v)
                                     Assert.That(CheckOtherSolution(), [Is].False, "second solution with " & v & " in cell " & i)
                                 End If
                             Next
                         End If
                     Next
                     ' The generation progress bar must be back at zero once a puzzle is ready.
                     Assert.That(m.pbGenerate.Value, [Is].EqualTo(0))
                 Next
             End Sub)
    End Sub

    <Test>
    Public Sub DigitsEnteredByPadAndKeysAndClearedOnlyInEmptyCells()
        Play(Sub(m)
                 Dim empty As Control = m.Panel1.Controls(FirstCell(False))
                 Dim given As Control = m.Panel1.Controls(FirstCell(True))
                 Dim givenText As String = given.Text
                 ' A pad 5 shows in blue and is stored in the grid. Cancel then leaves it, and
                 ' delete clears both the text and the stored value.
                 ClickCell(empty, Function(p) p.btn5)
                 Assert.That({empty.Text, empty.ForeColor.Name, CStr(UserSolvingSudokuMatrix(FirstCell(False)))}, [Is].EqualTo({"5", "Blue", "5"}))
                 ClickCell(empty, Function(p) p.btnCancel)
                 Assert.That(empty.Text, [Is].EqualTo("5"))
                 ClickCell(empty, Function(p) p.btnDelete)
                 Assert.That({empty.Text, CStr(UserSolvingSudokuMatrix(FirstCell(False)))}, [Is].EqualTo({"", "0"}))
                 TypeInCell(empty, "7"c)
                 Assert.That({empty.Text, empty.ForeColor.Name}, [Is].EqualTo({"7", "Blue"}))
                 ' ChrW(8) is the backspace key, which empties a player's cell.
                 TypeInCell(empty, ChrW(8))
                 Assert.That(empty.Text, [Is].EqualTo(""))
                 ' Clicking, typing or backspace on a given must leave its digit unchanged; no pad
                 ' answer is queued for this click.
                 ClickCell(given)
                 TypeInCell(given, "1"c)
                 TypeInCell(given, ChrW(8))
                 Assert.That(given.Text, [Is].EqualTo(givenText))
             End Sub)
    End Sub

    <Test>
    Public Sub PossibleNumbersFollowTheEntries()
        Play(Sub(m)
                 m.chkShow.Checked = True
                 ' After one entry the possible numbers must be recomputed against the updated
                 ' grid, for every cell.
                 TypeInCell(m.Panel1.Controls(FirstCell(False)), "9"c)
                 For i As Integer = 0 To 80
                     Dim expected As String = If(UserSolvingSudokuMatrix(i) = 0, Candidates(UserSolvingSudokuMatrix, i), "")
                     Assert.That(PossibleNumberPerCell(i), [Is].EqualTo(expected), "cell " & i)
                 Next
             End Sub)
    End Sub

    <Test>
    Public Sub HowImDoingMarksWrongEntriesCountsRightOnesAndPraisesASolvedGrid()
        Play(Sub(m)
                 Dim cell As Integer = FirstCell(False)
                 ' SudokuMatrix(cell) Mod 9 + 1 always differs from the right digit: 9 becomes 1,
                 ' and 4 becomes 5.
                 TypeInCell(m.Panel1.Controls(cell), CChar(CStr(SudokuMatrix(cell) Mod 9 + 1)))
                 m.frmCheck.PerformClick()
                 Assert.That({m.lblResult.Text, m.Panel1.Controls(cell).ForeColor.Name}, [Is].EqualTo({"Wrong values in marked cells!!!", "Red"}))
                 TypeInCell(m.Panel1.Controls(cell), CChar(CStr(SudokuMatrix(cell))))
                 m.frmCheck.PerformClick()
                 ' After one right entry the count is 81 cells minus the givens minus that entry,
                 ' e.g. 50 with 30 givens.
                 Assert.That(m.lblResult.Text, [Is].EqualTo("You're doing well. You have " & 80 - SudokuMatrixStartNumbers & " left."))
                 For i As Integer = 0 To 80
                     If UserSudokuMatrix(i) = 0 Then TypeInCell(m.Panel1.Controls(i), CChar(CStr(SudokuMatrix(i))))
                 Next
                 m.frmCheck.PerformClick()
                 Assert.That(m.lblResult.Text, [Is].EqualTo("YOU've SOLVED THIS SUDOKU. BRAVO!!!!!!"))
             End Sub)
    End Sub

    <Test>
    Public Sub SolutionFillsEveryOpenCellInBlue()
        Play(Sub(m)
                 m.cmdSolution.PerformClick()
                 For i As Integer = 0 To 80
                     Assert.That(m.Panel1.Controls(i).Text, [Is].EqualTo(CStr(SudokuMatrix(i))))
                     ' Only open cells are checked for blue; givens keep their own colour.
                     If UserSudokuMatrix(i) = 0 Then Assert.That(m.Panel1.Controls(i).ForeColor, [Is].EqualTo(Color.Blue))
                 Next
             End Sub)
    End Sub

    <Test>
    Public Sub RestartClearsTheEntriesOnYesAndKeepsThemOnNo()
        Play(Sub(m)
                 Dim cell As Control = m.Panel1.Controls(FirstCell(False))
                 TypeInCell(cell, "4"c)
                 ' The answer is queued before the click, because the question box blocks until it
                 ' is answered.
                 OnMessage("No")
                 m.cmdRestart.PerformClick()
                 Assert.That(cell.Text, [Is].EqualTo("4"))
                 OnMessage("Yes")
                 m.cmdRestart.PerformClick()
                 Assert.That({cell.Text, CStr(UserSolvingSudokuMatrix(FirstCell(False)))}, [Is].EqualTo({"", "0"}))
             End Sub)
    End Sub

End Class
