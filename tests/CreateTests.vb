''' <summary>
''' Drives the puzzle-entry window through Create. Digits are typed or picked on the number pad,
''' then the solution button either fills the grid or reports it unsolvable, and clear resets both
''' the shown cells and the matrices behind them.
''' </summary>
<TestFixture>
Public Class CreateTests

    <Test>
    Public Sub SolutionFillsTheEmptyCellsOfTheEnteredGrid()
        Create(Sub(u)
                   TypeInCell(u.Panel1.Controls(0), "5"c)
                   TypeInCell(u.Panel1.Controls(10), "3"c)
                   ' Cell 80 is filled through the pad rather than a key, so both ways of entering
                   ' a digit feed the grid that gets solved.
                   ClickCell(u.Panel1.Controls(80), Function(p) p.btn7)
                   Assert.That({u.Panel1.Controls(0).Text, u.Panel1.Controls(10).Text, u.Panel1.Controls(80).Text}, [Is].EqualTo({"5", "3", "7"}))
                   u.chkShow.Checked = True
                   For i As Integer = 0 To 80
                       ' With the possible-numbers box ticked, each empty cell's list must match
                       ' the peers rule in Candidates, and each filled cell must show none.
                       Assert.That(PossibleNumberPerCell(i), [Is].EqualTo(If(UserSolvingSudokuMatrix(i) = 0, Candidates(UserSolvingSudokuMatrix, i), "")), "cell " & i)
                   Next
                   u.cmdSolution.PerformClick()
                   Dim grid(80) As Integer
                   For i As Integer = 0 To 80
                       grid(i) = CInt(u.Panel1.Controls(i).Text)
                   Next
                   For i As Integer = 0 To 80
                       ' In a valid full grid a cell's only candidate is its own digit, e.g. "*7*"
                       ' for a 7, so this proves that no row, column or box repeats a digit.
                       Assert.That(Candidates(grid, i), [Is].EqualTo("*" & grid(i) & "*"), "cell " & i)
                   Next
                   Assert.That({grid(0), grid(10), grid(80)}, [Is].EqualTo({5, 3, 7}))
               End Sub)
    End Sub

    <Test>
    Public Sub GridWithoutSolutionIsRefusedAndClearEmptiesIt()
        Create(Sub(u)
                   TypeInCell(u.Panel1.Controls(0), "4"c)
                   ' Two 4s in the first row make the grid contradictory, so solving must leave
                   ' cell 1 empty.
                   TypeInCell(u.Panel1.Controls(5), "4"c)
                   u.cmdSolution.PerformClick()
                   Assert.That({u.lblResult.Text, u.Panel1.Controls(1).Text}, [Is].EqualTo({"This Sudoku can't be solved!!!!", ""}))
                   u.cmdClear.PerformClick()
                   ' No two equal digits meet, but the last cell of the first row has no digit left.
                   For i As Integer = 0 To 7
                       TypeInCell(u.Panel1.Controls(i), CChar(CStr(i + 1)))
                   Next
                   ' Cell 17, in row 1 and column 8, shares the top-right box with cell 8, whose
                   ' row already holds 1 to 8.
                   TypeInCell(u.Panel1.Controls(17), "9"c)
                   u.cmdSolution.PerformClick()
                   Assert.That({u.lblResult.Text, u.Panel1.Controls(8).Text}, [Is].EqualTo({"This Sudoku can't be solved!!!!", ""}))
                   u.cmdClear.PerformClick()
                   ' Clear must zero both the givens and the entries, not only empty the text
                   ' boxes.
                   For i As Integer = 0 To 80
                       Assert.That({u.Panel1.Controls(i).Text, CStr(UserSudokuMatrix(i)), CStr(UserSolvingSudokuMatrix(i))}, [Is].EqualTo({"", "0", "0"}))
                   Next
               End Sub)
    End Sub

End Class
