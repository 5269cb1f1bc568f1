' Start menu of a trial-limited Sudoku program. On load it sets a trial title and calls
' CheckTrialPeriod, which sets TrialOK. If TrialOK is false, it shows the Buy dialog and then
' closes the form. Each button opens a form as a modal dialog and disposes it once the dialog
' returns. The buy button takes its link from regGetBuyURL and uses a fixed link when that result
' is empty.
Imports System.Windows.Forms
Public Class frmStart

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Shared Sub Main()
        ' Runs the message loop until this form closes, so closing it ends the program.
        Application.Run(New frmStart())
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Dim user As New frmUser()
        ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user is done
        ' with it.
        user.ShowDialog()
        user.Dispose()
    End Sub

    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        Dim main As New frmMain()
        main.ShowDialog()
        main.Dispose()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim print_sudoku As New frmPrint(1, 0)
        print_sudoku.ShowDialog()
        print_sudoku.Dispose()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim aboutForm As New Sudoku.About()
        aboutForm.ShowDialog()
        aboutForm.Dispose()
    End Sub

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "This is Trial version of Print Sudoku 1.0"
        ' TrialOK is read only after this call, because the call is what sets it.
        CheckTrialPeriod()
        If Not TrialOK Then
            Dim buyForm As New Buy()
            buyForm.ShowDialog()
            buyForm.Dispose()
            ' Closing the startup form ends Application.Run, which exits the program after the Buy
            ' dialog.
            Me.Close()
        End If
    End Sub

    Private Sub btnTrialBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrialBuy.Click
        Dim url As Object
        url = regGetBuyURL("Drarilin-Software-Manufaktur", "Print Sudoku", "0")
        If url = "" Then url = "https://www.regnow.com/softsell/nph-softsell.cgi?item=ITEM_ID"
        ' Hands the link to the external xdg-open command instead of opening it inside the
        ' program.
        Process.Start("xdg-open", url)
    End Sub

    Private Sub btnTrialAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrialAbout.Click
        Dim aboutForm As New About()
        aboutForm.ShowDialog()
        aboutForm.Dispose()
    End Sub

End Class
