Imports System.IO

''' <summary>
''' Starts the whole program with no trial file. The tests check the start window's title and the
''' new trial file (first run, 30 days left, last run). They also open the About window from the
''' start window and check that it closes on OK.
''' </summary>
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub FirstRunOpensStartWindowWithThirtyTrialDays()
        DeleteTrialFile()
        Dim title As String = Nothing
        RunProgram(Sub(f) title = f.Text)
        Assert.That(title, [Is].EqualTo("This is Trial version of Print Sudoku 1.0"))
        Assert.That(File.ReadAllLines(FileName), [Is].EqualTo({CStr(Today), "30", CStr(Today)}))
    End Sub

    <Test>
    Public Sub AboutOpensFromStartWindowAndCloses()
        DeleteTrialFile()
        Dim shown As String = Nothing
        RunProgram(Sub(f)
                       OnForm(Of About)(Sub(a)
                                            shown = a.lblName.Text & " / " & a.lblTrial.Text
                                            a.btnOK.PerformClick()
                                        End Sub)
                       f.btnTrialAbout.PerformClick()
                   End Sub)
        Assert.That(shown, [Is].EqualTo("Print Sudoku 1.0 / Trial days left: 30"))
        ' OK must close the About window, not only hide it.
        Assert.That(Application.OpenForms.OfType(Of About)(), [Is].Empty)
    End Sub

End Class
