Imports System.IO

''' <summary>
''' Calls CheckTrialPeriod against trial files written with chosen dates, read as first run, days
''' left and last run. It checks TrialOK, LeftTrialPeriod and the rewritten file.
''' </summary>
<TestFixture>
Public Class TrialTests

    <Test>
    Public Sub LaterRunCountsTheDaysDown()
        WriteTrialFile(Today.AddDays(-3), 30, Today.AddDays(-3))
        CheckTrialPeriod()
        Assert.That(TrialOK, [Is].True)
        Assert.That(LeftTrialPeriod, [Is].EqualTo("27"))
        ' Three days after the first run 30 becomes 27; the last-run date moves to today while the
        ' first-run date stays.
        Assert.That(File.ReadAllLines(FileName), [Is].EqualTo({CStr(Today.AddDays(-3)), "27", CStr(Today)}))
    End Sub

    <Test>
    Public Sub RunAfterDayThirtyFails()
        WriteTrialFile(Today.AddDays(-35), 30, Today.AddDays(-35))
        CheckTrialPeriod()
        Assert.That(TrialOK, [Is].False)
    End Sub

    <Test>
    Public Sub ClockSetBeforeTheFirstRunFails()
        ' A first run two days in the future means the clock was set back, so the trial fails.
        WriteTrialFile(Today.AddDays(2), 30, Today.AddDays(2))
        CheckTrialPeriod()
        Assert.That(TrialOK, [Is].False)
    End Sub

    <Test>
    Public Sub ExpiredTrialShowsBuyFormThatHandsOnTheAddressThenEnds()
        Dim record As String = Path.GetTempFileName()
        ' The variable names the file that BrowserRecord waits on for the address the buy button
        ' opened.
        Environment.SetEnvironmentVariable("BROWSER_RECORD", record)
        WriteTrialFile(Today.AddDays(-31), 30, Today.AddDays(-31))
        Dim address As String = Nothing
        OnForm(Of Buy)(Sub(b)
                           b.btnBuy.PerformClick()
                           address = BrowserRecord(record)
                           b.btnClose.PerformClick()
                       End Sub)
        ' With an expired trial the program shows the buy window instead of the start window, and
        ' no start window may remain once it ends.
        RunMain()
        Assert.That(address, [Is].EqualTo("https://www.regnow.com/softsell/nph-softsell.cgi?item=ITEM_ID"))
        Assert.That(Application.OpenForms.OfType(Of frmStart)().Where(Function(f) Not f.IsDisposed), [Is].Empty)
    End Sub

End Class
