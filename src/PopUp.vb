' Lets the user pick a number by clicking buttons: digits 1 to 9, Delete as 0, or Cancel as -1.
' Every click goes through SelectNumber, which stores the value in SelectedNumber and closes the
' form, so callers read SelectedNumber after the form closes.
Option Strict Off
Option Explicit On
Partial Public Class PopUp
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
		SelectNumber(1)
	End Sub

	Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
		SelectNumber(2)
	End Sub
	''' <summary>
	''' The value is stored before Close so it is already set once the form has closed.
	''' </summary>
	Private Sub SelectNumber(ByVal i As Integer)
		SelectedNumber = i
		Me.Close()
	End Sub

	Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
		SelectNumber(3)
	End Sub

	Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
		SelectNumber(4)
	End Sub

	Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
		SelectNumber(5)
	End Sub

	Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
		SelectNumber(6)
	End Sub

	Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
		SelectNumber(7)
	End Sub

	Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
		SelectNumber(8)
	End Sub

	Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
		SelectNumber(9)
	End Sub

	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		' Delete reports 0, which keeps it apart from the digits 1 to 9.
		SelectNumber(0)
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' Cancel reports -1, the only negative value this form sets.
		SelectNumber(-1)
	End Sub
End Class
