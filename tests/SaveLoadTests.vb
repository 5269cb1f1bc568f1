Imports System.IO

''' <summary>
''' Saves and loads games through the LoadSave dialog, whose files sit in a UserFiles folder beside
''' the program. Each file holds two lines: the givens, then the grid being played, each as 81
''' digits. The folder is emptied before every test so that the listing check sees only that test's
''' saves. Dialog answers are queued before the save or load button is clicked, since the dialog is
''' modal.
''' </summary>
<TestFixture>
Public Class SaveLoadTests

    Private ReadOnly Folder As String = Path.Combine(Application.StartupPath, "UserFiles")

    <SetUp>
    Public Sub ClearSavedGames()
        For Each f As String In Directory.GetFiles(Folder)
            File.Delete(f)
        Next
    End Sub

    Private Function FirstEmptyCell() As Integer
        ' The first 0 among the givens is the first open cell.
        Return Array.IndexOf(UserSudokuMatrix, 0)
    End Function

    Private Sub SaveAs(ByVal m As frmMain, ByVal name As String)
        OnForm(Of LoadSave)(Sub(d)
                                d.txtFileName.Text = name
                                d.btnOK.PerformClick()
                            End Sub)
        m.btnSave.PerformClick()
    End Sub

    Private Sub LoadGame(ByVal m As frmMain, ByVal name As String, ByVal Optional listed As List(Of String) = Nothing)
        OnForm(Of LoadSave)(Sub(d)
                                If listed IsNot Nothing Then listed.AddRange(d.lstFile.Items.Cast(Of String)())
                                ' Files are listed with their .psa extension, so the name is
                                ' selected with it.
                                d.lstFile.SelectedItem = name & ".psa"
                                d.btnOK.PerformClick()
                            End Sub)
        m.btnLoad.PerformClick()
    End Sub

    <Test>
    Public Sub SavedGameIsListedByNameAndLoadsBackWithItsEntries()
        Play(Sub(m)
                 Dim cell As Integer = FirstEmptyCell()
                 TypeInCell(m.Panel1.Controls(cell), "8"c)
                 Dim givens As String = String.Join("", UserSudokuMatrix)
                 Dim entries As String = String.Join("", UserSolvingSudokuMatrix)
                 SaveAs(m, "first")
                 ' The saved file must hold the givens, then the entries, each joined without
                 ' separators.
                 Assert.That(File.ReadAllLines(Path.Combine(Folder, "first.psa")), [Is].EqualTo({givens, entries}))
                 ' A new puzzle replaces the matrices, so matching them after loading proves they
                 ' came from the file.
                 m.cmdNew.PerformClick()
                 Dim listed As New List(Of String)
                 LoadGame(m, "first", listed)
                 Assert.That(listed, [Is].EqualTo({"first.psa"}))
                 Assert.That({String.Join("", UserSudokuMatrix), String.Join("", UserSolvingSudokuMatrix)}, [Is].EqualTo({givens, entries}))
                 ' Loaded entries show in blue and givens in black, as during play.
                 Assert.That({m.Panel1.Controls(cell).Text, m.Panel1.Controls(cell).ForeColor.Name}, [Is].EqualTo({"8", "Blue"}))
                 Dim given As Integer = Array.FindIndex(UserSudokuMatrix, Function(v) v <> 0)
                 Assert.That({m.Panel1.Controls(given).Text, m.Panel1.Controls(given).ForeColor.Name}, [Is].EqualTo({CStr(UserSudokuMatrix(given)), "Black"}))
             End Sub)
    End Sub

    <Test>
    Public Sub CheckAndSolutionJudgeTheLoadedPuzzle()
        Play(Sub(m)
                 Dim rightCell As Integer = FirstEmptyCell()
                 TypeInCell(m.Panel1.Controls(rightCell), CChar(CStr(SudokuMatrix(rightCell))))
                 ' Searched after the right entry was made, the first remaining 0 is a different
                 ' open cell.
                 Dim wrongCell As Integer = Array.IndexOf(UserSolvingSudokuMatrix, 0)
                 TypeInCell(m.Panel1.Controls(wrongCell), CChar(CStr(SudokuMatrix(wrongCell) Mod 9 + 1)))
                 ' The solution is copied before the new puzzle replaces SudokuMatrix.
                 Dim solution As Integer() = CType(SudokuMatrix.Clone(), Integer())
                 SaveAs(m, "second")
                 m.cmdNew.PerformClick()
                 LoadGame(m, "second")
                 m.frmCheck.PerformClick()
                 Assert.That({m.lblResult.Text, m.Panel1.Controls(rightCell).ForeColor.Name, m.Panel1.Controls(wrongCell).ForeColor.Name},
                             [Is].EqualTo({"Wrong values in marked cells!!!", "Blue", "Red"}))
                 ' The file holds no solution, so the solved cells must match the copy taken
                 ' before saving.
                 m.cmdSolution.PerformClick()
                 For i As Integer = 0 To 80
                     Assert.That(m.Panel1.Controls(i).Text, [Is].EqualTo(CStr(solution(i))), "cell " & i)
                 Next
             End Sub)
    End Sub

    <Test>
    Public Sub EmptyNameAndNoChoiceAreAskedFor()
        Dim seen As New List(Of String)
        Create(Sub(u)
                   TypeInCell(u.Panel1.Controls(0), "1"c)
                   For Each button As Button In {u.btnSave, u.btnLoad}
                       ' Each button opens the dialog. OK with nothing entered or chosen raises a
                       ' message, which is answered OK and its text kept, then Cancel closes the
                       ' dialog.
                       OnForm(Of LoadSave)(Sub(d)
                                               OnMessage("OK", seen)
                                               d.btnOK.PerformClick()
                                               d.btnCancel.PerformClick()
                                           End Sub)
                       button.PerformClick()
                   Next
               End Sub)
        Assert.That(seen, [Is].EqualTo({"Please enter game name!", "Please select saved game!"}))
    End Sub

    <Test>
    Public Sub CancelledOverwriteKeepsTheOldGame()
        ' A file of the same name is written first so that saving meets the overwrite question.
        File.WriteAllLines(Path.Combine(Folder, "kept.psa"), {"old"})
        Dim seen As New List(Of String)
        Play(Sub(m)
                 OnMessage("Cancel", seen)
                 SaveAs(m, "kept")
             End Sub)
        Assert.That(seen, [Is].EqualTo({"File already exist. Overwrite?"}))
        Assert.That(File.ReadAllLines(Path.Combine(Folder, "kept.psa")), [Is].EqualTo({"old"}))
    End Sub

End Class
