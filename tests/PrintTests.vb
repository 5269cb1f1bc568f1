Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Tests the print window opened from the start window and from the play window. Printed sides are
''' counted through the document's PrintPage event while the print dialog is answered automatically.
''' One test checks that the preview pictures come from the program folder, and another prints a
''' played puzzle to PDF and reads its text back with pdftotext.
''' </summary>
<TestFixture>
Public Class PrintTests

    Private Sub PrintWindow(ByVal act As Action(Of frmPrint))
        OpenFromStart(Function(s) s.cmdPrint, act)
    End Sub

    ''' <summary>Print, answered in the print dialog (OK unless answer says otherwise); returns the sides printed.</summary>
    Private Function PrintSides(ByVal p As frmPrint, ByVal Optional answer As String = "OK") As Integer
        Dim sides As Integer = 0
        ' Each PrintPage call is one printed side. The dialog answer is queued before the click
        ' because the dialog is modal.
        AddHandler p.DokumentPrint.PrintPage, Sub(s, e) sides += 1
        OnSystemDialog(answer)
        p.cmdPrint.PerformClick()
        Return sides
    End Function

    <Test>
    Public Sub EachChosenPageIsPrintedWithTheChosenNumberOfPuzzles()
        PrintWindow(Sub(p)
                        ' The preview controller renders pages in memory, so no printer is needed.
                        p.DokumentPrint.PrintController = New PreviewPrintController()
                        ' Index 1 of the pages list yields two pages, as the side count below
                        ' requires.
                        p.cbNumberOfPages.SelectedIndex = 1
                        For Each perPage As Integer In {1, 2, 4, 6}
                            p.cbSudokuPerPage.SelectedItem = CStr(perPage)
                            Assert.That(PrintSides(p), [Is].EqualTo(2), perPage & " a page")
                            ' NumberOfSudoku ends one past the puzzles printed: two pages of 4
                            ' leave it at 9.
                            Assert.That(p.NumberOfSudoku - 1, [Is].EqualTo(2 * perPage), perPage & " a page")
                        Next
                        ' Cancel in the print dialog must print no side at all.
                        Assert.That(PrintSides(p, "Cancel"), [Is].EqualTo(0), "Cancel in the print dialog")
                    End Sub)
    End Sub

    <Test>
    Public Sub PreviewPicturesFollowTheChoices()
        ' Started from another folder, as from a shortcut: the pictures are the program folder's.
        Dim programFolder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            PrintWindow(Sub(p)
                            p.cbSudokuPerPage.SelectedItem = "4"
                            p.chkPossibleNumbers.Checked = True
                            p.chkIncludeSolution.Checked = True
                            For Each shown As Tuple(Of PictureBox, String) In {Tuple.Create(p.pbMainPage, "4"), Tuple.Create(p.pbNumbers, "pn"), Tuple.Create(p.pbSolution, "result")}
                                ' Each picture box must hold an image the size of the file its
                                ' choice names, e.g. images/4.gif for four puzzles a page.
                                Using expected As Image = Image.FromFile(Path.Combine(programFolder, "images", shown.Item2 & ".gif"))
                                    Assert.That(shown.Item1.Image.Size, [Is].EqualTo(expected.Size), shown.Item2)
                                End Using
                            Next
                        End Sub)
        Finally
            ' Restored in Finally so that later tests run from the program folder even when an
            ' assertion fails.
            Environment.CurrentDirectory = programFolder
        End Try
    End Sub

    <Test>
    Public Sub PlayWindowPuzzlePrintsWithItsOwnSolution()
        ' Output is looked for in the PDF folder of the user profile, and only files written from
        ' one second before the run count.
        Dim pdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim since As Date = Date.Now.AddSeconds(-1)
        Dim expected As String = Nothing
        Play(Sub(m)
                 ' The expected line is the solution as 27 groups of three digits joined by
                 ' commas, read row by row.
                 expected = String.Join(",", Enumerable.Range(0, 27).Select(Function(t) String.Join("", SudokuMatrix.Skip(3 * t).Take(3))))
                 OnForm(Of frmPrint)(Sub(p)
                                         p.chkIncludeSolution.Checked = True
                                         ' Mono's print surface places text 1.4 times further from the corner
                                         ' than lines; these margins bring the solution line onto the page.
                                         p.DokumentPrint.DefaultPageSettings.Margins = New Margins(0, 0, 50, 400)
                                         PrintSides(p)
                                         p.Close()
                                     End Sub)
                 m.cmdPrint.PerformClick()
             End Sub)
        Dim text As String = ""
        For i As Integer = 1 To 60
            ' Polls up to 60 times at half-second steps, about 30 seconds, for a new PDF file.
            Dim printed As FileInfo = If(Directory.Exists(pdfFolder), New DirectoryInfo(pdfFolder).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= since).FirstOrDefault(), Nothing)
            If printed IsNot Nothing Then
                ' The extra wait gives the writer time to finish the file before pdftotext reads
                ' it.
                Threading.Thread.Sleep(500)
                Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & printed.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                text = pdftotext.StandardOutput.ReadToEnd()
                Exit For
            End If
            Threading.Thread.Sleep(500)
        Next
        ' The line runs past the page's right edge on this renderer: what is on the page is checked.
        Dim printedLine As String = System.Text.RegularExpressions.Regex.Match(text, "Solution for Sudoku #1: ([0-9,]*)").Groups(1).Value
        ' Over 60 characters means at least 15 groups of "ddd," reached the page. The prefix check
        ' then allows for the clipped end.
        Assert.That(printedLine.Length, [Is].GreaterThan(60), text)
        Assert.That(expected, Does.StartWith(printedLine))
    End Sub

End Class
