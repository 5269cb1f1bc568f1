Imports System.Windows.Forms
Imports System.IO.File
Module _Trial
    Public ApplicationPath = Application.StartupPath
    Public FileName As String = ApplicationPath & "\fSAt30d.dat"
    Public LeftTrialPeriod As String
    Public TrialOK As Boolean

    Public Sub CheckTrialPeriod()
        TrialOK = True
        If Exists(FileName) Then
            Dim FirstTry, Today As Date
            Dim LeftPeriod As Integer
            Dim Reader As New IO.StreamReader(FileName)
            FirstTry = CDate(Reader.ReadLine)
            LeftPeriod = CInt(Reader.ReadLine)
            Today = CDate(Reader.ReadLine)
            Reader.Close()
            ' A stored count above 30 is treated as an expired trial.
            If LeftPeriod > 30 Then LeftPeriod = 0
            ' Subtracts the days since the last recorded run. For example, 30 stored with the last
            ' run 3 days ago gives 27.
            LeftPeriod = LeftPeriod - CInt(DateDiff(DateInterval.Day, Today, DateAndTime.Today))
            If Today <> DateAndTime.Today Then Today = DateAndTime.Today
            ' A clock set before the first run ends the trial.
            If Today < FirstTry Then LeftPeriod = 0
            LeftTrialPeriod = CStr(LeftPeriod)
            ' The first run plus the days used must equal today. For example, a first run 3 days
            ' ago must leave 27. Any mismatch zeroes the count, and a count of 0 or less (a run
            ' on day 30 or later) ends the trial.
            If FirstTry.AddDays(30 - LeftPeriod) <> Today Then LeftPeriod = 0
            If LeftPeriod <= 0 Then
                TrialOK = False
                Exit Sub
            End If
            ' The hidden attribute is cleared so the writer can overwrite the file.
            SetAttr(FileName, vbNormal)
            Dim fsat30 As New IO.StreamWriter(FileName)
            fsat30.WriteLine(CStr(FirstTry))
            fsat30.WriteLine(LeftTrialPeriod)
            fsat30.WriteLine(CStr(Today))
            fsat30.Close()
        Else
            Dim fsat30 As New IO.StreamWriter(FileName)
            fsat30.WriteLine(CStr(DateAndTime.Today))
            fsat30.WriteLine("30")
            fsat30.WriteLine(CStr(DateAndTime.Today))
            LeftTrialPeriod = "30"
            fsat30.Close()
        End If
        SetAttr(FileName, vbHidden)
    End Sub
End Module
