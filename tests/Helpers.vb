Imports System.Reflection

''' <summary>
''' The program's windows are modal and block the calling test, so a test says beforehand what
''' to do with a window once it is open; that runs from Application.Idle inside its message loop.
''' </summary>
Module Helpers

    Sub OnForm(Of T As Form)(ByVal act As Action(Of T))
        OnForm(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Sub

    ''' <summary>Closes every window when a test waits for one that never opens.</summary>
    Private WithEvents Watchdog As New Timer() With {.Interval = 20000}

    Private Sub Watchdog_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watchdog.Tick
        Watchdog.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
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
                      act(found)
                  End Sub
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
        OnForm(Of frmStart)(Sub(f)
                                Try
                                    act(f)
                                Finally
                                    f.Close()
                                End Try
                            End Sub)
        frmStart.Main()
    End Sub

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
