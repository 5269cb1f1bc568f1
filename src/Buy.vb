''' <summary>
''' Offers the purchase: the buy button asks regGetBuyURL for an address, falls back to a fixed
''' address when that returns an empty string, and opens it with xdg-open; close only closes the
''' window.
''' </summary>
Public Class Buy

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Dim url As Object
        url = regGetBuyURL("Drarilin-Software-Manufaktur", "Print Sudoku", "0")
        If url = "" Then url = "https://www.regnow.com/softsell/nph-softsell.cgi?item=ITEM_ID"
        Process.Start("xdg-open", url)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
