' Loads and saves puzzle states as .psa files in a UserFiles folder under the application's
' startup path. Each file holds two lines, the givens and then the player's entries, with one
' character per cell. The shared Load_Save value picks the mode, and the load and save code reads
' or fills the shared UserSudokuMatrix and UserSolvingSudokuMatrix arrays.
Imports System.IO
Public Class LoadSave
    Inherits System.Windows.Forms.Form
    Public SavedFilesPath

    Public Sub New()
        MyBase.New()
        ' The file list and every file path built in btnOK come from this folder.
        SavedFilesPath = Application.StartupPath & "\UserFiles"

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub LoadSave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillFileList()
        ' In Load mode the name box is locked, so a name can only come from picking a list entry.
        If Load_Save = "Load" Then
            txtFileName.Enabled = False
        Else
            txtFileName.Enabled = True
            txtFileName.Focus()
        End If
    End Sub

    Public Sub FillFileList()
        Dim MyFiles() As String, i As Integer, FileN As String
        lstFile.Items.Clear()
        ' GetFiles returns full paths, so only the file names are shown in the list.
        MyFiles = Directory.GetFiles(SavedFilesPath, "*.psa")
        For i = 0 To MyFiles.Length - 1
            FileN = Path.GetFileName(MyFiles(i))
            lstFile.Items.Add(FileN)
        Next
    End Sub

    Private Sub lstFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFile.SelectedIndexChanged
        txtFileName.Text = lstFile.SelectedItem
        ' Strips the extension so btnOK can add it back, for example "game1.psa" becomes "game1".
        txtFileName.Text = txtFileName.Text.Replace(".psa", "")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim FileN As String
        Dim GivensLine As String
        Dim EntriesLine As String
        Dim msg As MsgBoxResult

        If txtFileName.Text = "" Then
            If Load_Save = "Load" Then
                MsgBox("Please select saved game!")
            Else
                MsgBox("Please enter game name!")
            End If
        Else

            FileN = SavedFilesPath & "\" & txtFileName.Text & ".psa"

            If Load_Save = "Load" Then
                Dim reader As New StreamReader(FileN)
                GivensLine = reader.ReadLine
                EntriesLine = reader.ReadLine
                reader.Close()

                Dim i As Integer
                i = 0
                ' Each pass takes the first character, then keeps the last 81-(i+1) characters.
                ' For 81-character lines, the first pass keeps 80, which drops the character just
                ' read. The loop stops when the givens line is empty.
                Do While GivensLine <> ""
                    UserSudokuMatrix(i) = Microsoft.VisualBasic.Left(GivensLine, 1)
                    UserSolvingSudokuMatrix(i) = Microsoft.VisualBasic.Left(EntriesLine, 1)
                    GivensLine = Microsoft.VisualBasic.Right(GivensLine, 81 - (i + 1))
                    EntriesLine = Microsoft.VisualBasic.Right(EntriesLine, 81 - (i + 1))
                    i = i + 1
                Loop
            Else
                Dim i As Integer
                ' Concatenating cells 0 to 80 in order gives the layout the load loop reads back.
                For i = 0 To 80
                    GivensLine = GivensLine & UserSudokuMatrix(i)
                    EntriesLine = EntriesLine & UserSolvingSudokuMatrix(i)
                Next

                If File.Exists(FileN) = True Then
                    msg = MsgBox("File already exist. Overwrite?", MsgBoxStyle.OKCancel)
                    ' Choosing Cancel skips the write, but the form still closes with Selectedfile
                    ' set to True.
                    If msg = MsgBoxResult.Ok Then
                        Dim writer As New StreamWriter(FileN)
                        writer.WriteLine(GivensLine)
                        writer.WriteLine(EntriesLine)
                        writer.Close()
                    End If
                Else
                    Dim writer As New StreamWriter(FileN)
                    writer.WriteLine(GivensLine)
                    writer.WriteLine(EntriesLine)
                    writer.Close()
                End If

                Call FillFileList()
                txtFileName.Text = ""

            End If

            ' Set in both modes after a name was given, while btnCancel sets it to False.
            Selectedfile = True
            Me.Close()

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Selectedfile = False
        Me.Close()
    End Sub

End Class
