Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' The program's windows are modal and block the calling test, so a test says beforehand what
''' to do with a window once it is open; that runs from Application.Idle inside its message loop.
''' </summary>
Module Helpers

    Sub OnForm(Of T As Form)(ByVal act As Action(Of T))
        OnForm(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Sub

    Private Failure As ExceptionDispatchInfo
    Private ReadOnly Pending As New List(Of EventHandler)

    ''' <summary>Closes every window when a test waits for one that never opens.</summary>
    Private WithEvents Watchdog As New Timer() With {.Interval = 20000}

    Private Sub Watchdog_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watchdog.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        If Application.OpenForms.Count = 0 Then Application.ExitThread()
    End Sub

    Sub OnForm(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Watchdog.Stop()
        Watchdog.Start()
        Dim handler As EventHandler = Nothing
        handler = Sub(s, e)
                      Dim found As Form = Nothing
                      For Each f As Form In Application.OpenForms
                          If f.Visible AndAlso match(f) Then found = f
                      Next
                      If found Is Nothing Then Exit Sub
                      RemoveHandler Application.Idle, handler
                      Pending.Remove(handler)
                      Try
                          act(found)
                      Catch ex As Exception
                          ' Kept for the test to throw once the program has ended.
                          If Failure Is Nothing Then Failure = ExceptionDispatchInfo.Capture(ex)
                      End Try
                  End Sub
        Pending.Add(handler)
        AddHandler Application.Idle, handler
    End Sub

    ''' <summary>Answers the next message box with the button named answer and keeps its text.</summary>
    Sub OnMessage(ByVal answer As String, ByVal Optional seen As List(Of String) = Nothing)
        OnForm(Function(f) f.GetType().Name = "MessageBoxForm",
               Sub(f)
                   If seen IsNot Nothing Then seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                   For Each c As Control In f.Controls
                       If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = answer Then CType(c, Button).PerformClick()
                   Next
               End Sub)
    End Sub

    ''' <summary>Starts the program at frmStart.Main and runs act on the start window.</summary>
    Sub RunProgram(ByVal act As Action(Of frmStart))
        ' What an earlier test waited for and never saw is not for this one.
        For Each handler As EventHandler In Pending
            RemoveHandler Application.Idle, handler
        Next
        Pending.Clear()
        OnForm(Of frmStart)(Sub(f)
                                Try
                                    act(f)
                                Finally
                                    f.Close()
                                End Try
                            End Sub)
        Failure = Nothing
        RunMain()
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Runs frmStart.Main; when the program has not ended after a minute, the whole run
    ''' ends, naming the test.</summary>
    Sub RunMain()
        Dim name As String = TestContext.CurrentContext.Test.FullName
        Using guard As New Threading.Timer(Sub(state)
                                               Using err As New IO.StreamWriter(Console.OpenStandardError())
                                                   err.WriteLine("Hung: " & name)
                                               End Using
                                               Environment.Exit(2)
                                           End Sub, Nothing, 60000, Threading.Timeout.Infinite)
            frmStart.Main()
        End Using
    End Sub

    ''' <summary>Starts the program and runs act on the window that a start window button opens.</summary>
    Sub OpenFromStart(Of T As Form)(ByVal button As Func(Of frmStart, Button), ByVal act As Action(Of T))
        DeleteTrialFile()
        RunProgram(Sub(s)
                       OnForm(Of T)(Sub(w)
                                        Try
                                            act(w)
                                        Finally
                                            w.Close()
                                        End Try
                                    End Sub)
                       button(s).PerformClick()
                   End Sub)
    End Sub

    Sub Play(ByVal act As Action(Of frmMain))
        OpenFromStart(Function(s) s.cmdPlay, act)
    End Sub

    Sub Create(ByVal act As Action(Of frmUser))
        OpenFromStart(Function(s) s.cmdCreate, act)
    End Sub

    ''' <summary>A click on a cell, answered on the number pad by the button that pick names.</summary>
    Sub ClickCell(ByVal cell As Control, ByVal Optional pick As Func(Of PopUp, Button) = Nothing)
        If pick IsNot Nothing Then OnForm(Of PopUp)(Sub(p) pick(p).PerformClick())
        Raise(cell, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Sub TypeInCell(ByVal cell As Control, ByVal key As Char)
        Raise(cell, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    Private Sub Raise(ByVal c As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {args})
    End Sub

    ''' <summary>The digits 1-9 that no filled peer (row, column, box) of cell i holds, as "*1*5*".</summary>
    Function Candidates(ByVal grid As Integer(), ByVal i As Integer) As String
        Dim result As String = "*"
        For d As Integer = 1 To 9
            Dim free As Boolean = True
            For j As Integer = 0 To 80
                If j <> i AndAlso grid(j) = d AndAlso (j \ 9 = i \ 9 OrElse j Mod 9 = i Mod 9 OrElse
                    (j \ 27 = i \ 27 AndAlso (j Mod 9) \ 3 = (i Mod 9) \ 3)) Then free = False
            Next
            If free Then result &= d & "*"
        Next
        Return If(result = "*", "", result)
    End Function

    ''' <summary>Answers the next dialog of Windows Forms itself (print, page setup) with the button named answer.</summary>
    Sub OnSystemDialog(ByVal answer As String)
        OnForm(Function(f) f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.GetType().Name <> "MessageBoxForm",
               Sub(f) FindButton(f, answer).PerformClick())
    End Sub

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then Return CType(c, Button)
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Sub WriteTrialFile(ByVal firstRun As Date, ByVal left As Integer, ByVal lastRun As Date)
        DeleteTrialFile()
        IO.File.WriteAllLines(FileName, {CStr(firstRun), CStr(left), CStr(lastRun)})
    End Sub

    ''' <summary>Waits for the browser stand-in to record an address, and returns the record.</summary>
    Function BrowserRecord(ByVal path As String) As String
        For i As Integer = 1 To 100
            If IO.File.Exists(path) AndAlso IO.File.ReadAllText(path) <> "" Then Return IO.File.ReadAllText(path).Trim()
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    Sub DeleteTrialFile()
        If IO.File.Exists(FileName) Then
            SetAttr(FileName, vbNormal)
            IO.File.Delete(FileName)
        End If
    End Sub

End Module
