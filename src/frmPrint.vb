''' <summary>
''' Collects print options for sudoku puzzles (grids per sheet, number of sheets, difficulty,
''' candidate digits, solution line) and prints the puzzles through one shared PrintDocument. The
''' constructor stores the mode and difficulty and loads the preview images. Load sets defaults, and
''' when Type is 0 it locks the options so that only the puzzle already in memory is printed. The
''' option handlers only swap preview images. The Print button resets the page and puzzle counters
''' and starts printing, which raises DokumentPrint_PrintPage once per physical page; that handler
''' keeps its progress in NumberOfPages and NumberOfSudoku between calls and calls GenerateNewSudoku
''' for each new puzzle.
''' </summary>
Public Class frmPrint

    ''' <summary>
    ''' Shared by the page setup and print dialogs, so the orientation and margins picked in page
    ''' setup are what PrintPage later reads from e.PageSettings and e.MarginBounds. It is Nothing
    ''' until Print_Load creates it.
    ''' </summary>
    Public WithEvents DokumentPrint As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A value of 0 puts the form in fixed mode, where every option is disabled and only the
    ''' current puzzle is printed once; any other value unlocks the options.
    ''' </summary>
    Public [Type] As Integer
    ''' <summary>
    ''' Starting index for cbLevel, applied only when Type is not 0; the selected index is passed to
    ''' SetSudokuMatrix for every generated puzzle.
    ''' </summary>
    Public Level As Integer
    ''' <summary>
    ''' Zero-based index of the physical page being printed in the current run. Even values receive
    ''' puzzles and odd values are left blank; cmdPrint_Click resets it to 0.
    ''' </summary>
    Public NumberOfPages As Integer
    ''' <summary>
    ''' One-based number of the next puzzle, carried across pages so the labels keep counting. The
    ''' value 1 is the only case in which the puzzle already in memory can be printed instead of a
    ''' generated one.
    ''' </summary>
    Public NumberOfSudoku As Integer

    ''' <summary>
    ''' Type and Level are stored before InitializeComponent. The images loaded below matter because
    ''' the change handlers call Dispose on the current image without checking for Nothing.
    ''' </summary>
    Public Sub New(ByVal PrintType As Integer, ByVal PrintLevel As Integer)
        MyBase.New()

        [Type] = PrintType
        Level = PrintLevel

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' The images are read from the program folder, and FromFile throws if a file is
        ' missing.
        pbMainPage.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/1.gif")
        ' r.gif is the preview for "no candidate digits"; chkPossibleNumbers_CheckedChanged swaps
        ' it with pn.gif.
        pbNumbers.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/r.gif")
        ' empty.gif is the preview for "no solution line"; chkIncludeSolution_CheckedChanged swaps
        ' it with result.gif.
        pbSolution.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/empty.gif")

    End Sub

    ''' <summary>
    ''' Sets every combo to its first entry, then either locks the form (Type 0) or decides whether
    ''' the last-puzzle option can be offered. The document and its page handler are created at the
    ''' end, so the Page Setup and Print buttons depend on this having run.
    ''' </summary>
    Private Sub Print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbSudokuPerPage.SelectedIndex = 0
        cbNumberOfPages.SelectedIndex = 0
        cbLevel.SelectedIndex = 0

        ' With every combo at index 0 (one grid per sheet, one sheet) and chkLastSudoku forced on,
        ' PrintPage draws only puzzle #1 from the current puzzle and never calls
        ' GenerateNewSudoku.
        If [Type] = 0 Then
            cbSudokuPerPage.Enabled = False
            cbNumberOfPages.Enabled = False
            chkLastSudoku.Checked = True
            chkLastSudoku.Enabled = False
            cbLevel.Enabled = False

        Else
            ' Starts as False and becomes True only if a filled cell is found below.
            Dim hasNumber As Boolean

            ' The current puzzle can be reprinted only if a user grid exists and holds at least
            ' one digit.
            If UserSudokuMatrix Is Nothing Then
                chkLastSudoku.Enabled = False
            Else
                ' Checks the 81 cells in order and stops at the first positive value. An all-zero
                ' grid leaves hasNumber False, so the checkbox is disabled.
                For i As Integer = 0 To 80
                    If UserSudokuMatrix(i) > 0 Then
                        hasNumber = True
                        Exit For
                    End If
                Next

                If hasNumber = True Then
                    chkLastSudoku.Enabled = True
                Else
                    chkLastSudoku.Enabled = False
                End If
            End If

            ' Level has to be a valid index for cbLevel's items, or setting SelectedIndex fails.
            cbLevel.SelectedIndex = Level
        End If
        ' A new document is built on every load, so page settings from an earlier open of the form
        ' do not carry over.
        DokumentPrint = New System.Drawing.Printing.PrintDocument
        ' Routes each page request of the document to DokumentPrint_PrintPage.
        AddHandler DokumentPrint.PrintPage, AddressOf DokumentPrint_PrintPage
    End Sub

    ''' <summary>
    ''' Indexes 0 to 3 mean 1, 2, 4 and 6 grids per sheet, the same meaning the Select Case in
    ''' DokumentPrint_PrintPage uses.
    ''' </summary>
    Private Sub cbSudokuPerPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSudokuPerPage.SelectedIndexChanged
        ' The old image is disposed before the replacement is loaded, so each switch releases the
        ' previous bitmap and its file instead of leaving it for the garbage collector.
        pbMainPage.Image.Dispose()
        pbMainPage.Image = Nothing
        ' An index outside 0 to 3 leaves the picture box empty, and the next change would then
        ' call Dispose on Nothing.
        Select Case cbSudokuPerPage.SelectedIndex
            Case 0
                pbMainPage.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/1.gif")
            Case 1
                pbMainPage.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/2.gif")
            Case 2
                pbMainPage.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/4.gif")
            Case 3
                pbMainPage.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/6.gif")
        End Select
    End Sub

    Private Sub chkPossibleNumbers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPossibleNumbers.CheckedChanged
        ' Same dispose-then-reload pattern as the grids-per-page preview; it relies on the
        ' constructor having set an image.
        pbNumbers.Image.Dispose()
        pbNumbers.Image = Nothing

        ' The checkbox state shown here is read again by PrintPage to decide whether candidate
        ' digits are drawn in empty cells.
        If chkPossibleNumbers.Checked = True Then
            pbNumbers.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/pn.gif")
        Else
            pbNumbers.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/r.gif")
        End If

    End Sub

    Private Sub chkIncludeSolution_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeSolution.CheckedChanged
        ' Same dispose-then-reload pattern; PrintPage reads chkIncludeSolution to decide whether
        ' to print the solution line.
        pbSolution.Image.Dispose()
        pbSolution.Image = Nothing

        If chkIncludeSolution.Checked = True Then
            pbSolution.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/result.gif")
        Else
            pbSolution.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/empty.gif")
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetup.Click
        ' The dialog edits DokumentPrint's DefaultPageSettings directly, so the orientation and
        ' margins chosen here reach every PrintPage call.
        Dim ps As New PageSetupDialog
        ps.Document = DokumentPrint
        ' Color is turned off before the dialog opens, so black-and-white is the default the user
        ' sees; the blue candidate digits then print in a shade of gray.
        ps.Document.DefaultPageSettings.Color = False
        ps.ShowDialog()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Both counters are reset because PrintPage advances them. Without the reset, a second run
        ' could start on an odd, blank page index, and a NumberOfSudoku above 1 would force
        ' generation even of the first puzzle.
        NumberOfPages = 0
        NumberOfSudoku = 1
        Dim pd As PrintDialog = New PrintDialog
        ' There is no selection to print, so the dialog offers only all pages or a range.
        pd.AllowSelection = False
        pd.Document = DokumentPrint
        ' Printing starts only on OK; on Cancel the counters stay reset and nothing is sent.
        If pd.ShowDialog() = DialogResult.OK Then
            PrintD(pd.Document)
        End If
    End Sub

    ''' <summary>
    ''' Gives the job a name that ends with the current time, then prints. Print raises PrintPage
    ''' again and again until a call leaves HasMorePages False.
    ''' </summary>
    Private Sub PrintD(ByVal doc As System.Drawing.Printing.PrintDocument)
        doc.DocumentName = "Sudoku" & Date.Now.ToLongTimeString()
        doc.Print()
    End Sub

    ''' <summary>
    ''' Runs once per physical page. On an even page index it draws 1, 2, 4 or 6 grids, depending on
    ''' cbSudokuPerPage. Each grid follows the same steps: pick or generate the puzzle, build its
    ''' solution string, size the fonts, place the grid, draw digits and candidates, draw the lines,
    ''' then draw the title and the optional solution line. The end of the method decides whether
    ''' another page follows.
    ''' </summary>
    Private Sub DokumentPrint_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles DokumentPrint.PrintPage
        ' Also moved to the left edge of each grid before that grid is drawn.
        Dim k As Integer = e.MarginBounds.Left 'X coordinates
        ' Reused for the position of every digit, title and solution line.
        Dim TextX As Integer = 0

        Dim TextY As Integer

        Dim Row, Column As Integer
        Dim NumberHeight, NumberWidth, SmallNumberFontSize As Integer
        Dim NumberFont, SmallNumberFont As Font

        ' Top-left point for candidate digits: 3 units right and 2 units down from the grid
        ' origin.
        Dim SNumberX, SNumberY As Integer

        Dim strTekst As String
        ' Also moved to the top edge of each grid before that grid is drawn.
        Dim l As Integer = e.MarginBounds.Top 'Y coordinates
        Dim myPen, myPen2 As Pen

        ' The one-grid case adds to this starting value directly; the other cases clear it again
        ' for each puzzle.
        strTekst = ""

        ' When NumberOfPages is odd, all drawing is skipped, so every page of puzzles is followed
        ' by an empty page.
        If NumberOfPages Mod 2 = 0 Then ' first side of paper
            Select Case cbSudokuPerPage.SelectedIndex
                Case 0
                    ' Only puzzle #1 with chkLastSudoku checked reuses the puzzle already in
                    ' memory; every later puzzle, or all of them when the box is clear, comes from
                    ' GenerateNewSudoku.
                    If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                        GenerateNewSudoku()
                    End If
                    ' Called for reused and new puzzles alike; the candidate marks below read
                    ' PossibleNumbersPrint, which this call precedes.
                    SetPossibleNumberPrint()

                    ' Builds the solution as 81 digits, row by row, with a comma before indexes 3,
                    ' 6, 9 and so on, giving 27 groups of three such as "534,678,912,...".
                    For i As Integer = 0 To 80
                        If i Mod 3 = 0 And i <> 0 Then
                            strTekst = strTekst & ","
                        End If
                        ' Uses the same test as the generation step, so the solution matches the
                        ' puzzle that is actually printed.
                        If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                            ' Generated puzzles take their solution digits from SudokuMatrix.
                            strTekst = strTekst & SudokuMatrix(i)
                        Else
                            ' A reused puzzle reads its digits through CheckSolution by row Int(i
                            ' / 9) and column i Mod 9. For example, i = 40 gives row 4, column 4.
                            strTekst = strTekst & CheckSolution(Int(i / 9), i Mod 9)
                        End If
                    Next

                    ' Font size is one eighteenth of the margin width, capped at 30. A width of
                    ' 650 gives Int(36.1) = 36, which is capped to 30; a width of 450 gives 25.
                    If Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18) > 30 Then
                        NumberWidth = 30
                    Else
                        NumberWidth = Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18)
                    End If

                    NumberFont = New Font("Verdana", NumberWidth)
                    ' Candidate font is the main size divided by 3.5 and truncated: 30 gives 8.
                    ' The same number is reused below as the spacing step between candidates.
                    SmallNumberFontSize = Int(NumberWidth / 3.5)

                    SmallNumberFont = New Font("Verdana", SmallNumberFontSize)

                    ' NumberWidth changes meaning here, from a font size to the measured width of
                    ' "M", which becomes the cell width; NumberHeight is the font's line height,
                    ' so cells need not be square.
                    NumberWidth = Int(e.Graphics.MeasureString("M", NumberFont).Width)
                    NumberHeight = NumberFont.Height

                    ' Centers the 9-cell grid inside the margins. With a margin width of 650 and a
                    ' cell width of 40, (650 - 360) / 2 = 145 is added to the left margin.
                    k = k + Int(((e.MarginBounds.Right - e.MarginBounds.Left) - (NumberWidth * 9)) / 2)
                    l = l + Int(((e.MarginBounds.Bottom - e.MarginBounds.Top) - (NumberHeight * 9)) / 2)

                    For Row = 0 To 8
                        For Column = 0 To 8
                            ' Cells are stored row by row at Row * 9 + Column. Nonzero values are
                            ' drawn in black at the cell's top-left corner; zero cells stay blank
                            ' unless candidates are on.
                            If UserSudokuMatrix(Row * 9 + Column) <> 0 Then
                                TextX = k + Column * NumberWidth
                                TextY = l + Row * NumberHeight

                                e.Graphics.DrawString(UserSudokuMatrix(Row * 9 + Column), NumberFont, Brushes.Black, TextX, TextY)
                            Else
                                ' Candidates form a 3 x 3 block inside the cell: digit d goes to
                                ' column (d - 1) Mod 3 and row (d - 1) \ 3, at offsets 0, 2s or
                                ' 4s, where s is the small font size. With s = 8, the x offsets
                                ' from the cell corner are 3, 19 and 35.
                                If chkPossibleNumbers.Checked Then
                                    SNumberX = k + 3
                                    SNumberY = l + 2


                                    ' The search is for "*1*" and not "1", so the candidate list
                                    ' has to wrap each digit in asterisks; a bare digit would
                                    ' never be drawn.
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*1*") > 0 Then
                                        e.Graphics.DrawString("1", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*2*") > 0 Then
                                        e.Graphics.DrawString("2", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*3*") > 0 Then
                                        e.Graphics.DrawString("3", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*4*") > 0 Then
                                        e.Graphics.DrawString("4", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*5*") > 0 Then
                                        e.Graphics.DrawString("5", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*6*") > 0 Then
                                        e.Graphics.DrawString("6", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*7*") > 0 Then
                                        e.Graphics.DrawString("7", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*8*") > 0 Then
                                        e.Graphics.DrawString("8", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                    If InStr(PossibleNumbersPrint(Row * 9 + Column), "*9*") > 0 Then
                                        e.Graphics.DrawString("9", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                    End If
                                End If
                            End If
                        Next
                    Next

                    ' The black 3-unit pen draws the box borders and the gray 1-unit pen draws the
                    ' inner lines; both are disposed once this grid is done.
                    myPen = New Pen(Color.Black, 3)
                    myPen2 = New Pen(Color.Gray, 1)
                    For Columns = 0 To 9
                        If Columns Mod 3 = 0 Then
                            e.Graphics.DrawLine(myPen, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                        Else
                            e.Graphics.DrawLine(myPen2, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                        End If
                    Next

                    ' Draws the horizontal lines with the same 3-by-3 pattern, spanning the full
                    ' grid width of 9 cells.
                    For Rows = 0 To 9
                        If Rows Mod 3 = 0 Then
                            e.Graphics.DrawLine(myPen, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                        Else
                            e.Graphics.DrawLine(myPen2, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                        End If
                    Next
                    ' The digit font is disposed and the variable reused for the 10 pt bold title;
                    ' the small font stays alive until the end of this grid.
                    NumberFont.Dispose()
                    NumberFont = New Font("Verdana", 10, FontStyle.Bold)
                    TextX = k
                    ' The title sits 30 units above the grid's top line.
                    TextY = l - 30

                    e.Graphics.DrawString("Sudoku #" & NumberOfSudoku, NumberFont, Brushes.Black, TextX, TextY)
                    NumberFont.Dispose()

                    ' The solution line is drawn at MarginBounds.Bottom, the top of the bottom
                    ' margin, so it stays below the puzzle area in 6 pt bold.
                    If chkIncludeSolution.Checked = True Then
                        NumberFont = New Font("Verdana", 6, FontStyle.Bold)
                        TextX = e.MarginBounds.Left
                        TextY = e.MarginBounds.Bottom

                        e.Graphics.DrawString("Solution for Sudoku #" & NumberOfSudoku & ": " & strTekst, NumberFont, Brushes.Black, TextX, TextY)
                        NumberFont.Dispose()
                    End If

                    ' Increased only after the title and solution line are drawn, so both show the
                    ' same number, and the next puzzle no longer qualifies for reuse.
                    NumberOfSudoku = NumberOfSudoku + 1
                    myPen.Dispose()
                    myPen2.Dispose()
                    ' Each grid creates its own small font, so it is disposed here, before the
                    ' next grid or page.
                    SmallNumberFont.Dispose()

                ' Two grids per sheet, drawn in a loop of two passes. Each pass rebuilds the fonts
                ' because NumberWidth is overwritten by a measured width.
                Case 1
                    For i As Integer = 0 To 1
                        If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                            GenerateNewSudoku()
                        End If
                        SetPossibleNumberPrint()

                        ' Cleared for each puzzle, because the same string variable serves both
                        ' passes.
                        strTekst = ""
                        For j As Integer = 0 To 80
                            If j Mod 3 = 0 And j <> 0 Then
                                strTekst = strTekst & ","
                            End If
                            If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                                strTekst = strTekst & SudokuMatrix(j)
                            Else
                                strTekst = strTekst & CheckSolution(Int(j / 9), j Mod 9)
                            End If
                        Next

                        ' Same size rule as one per sheet, but capped at 20: a margin width of 650
                        ' gives 36, which becomes 20.
                        If Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18) > 20 Then
                            NumberWidth = 20
                        Else
                            NumberWidth = Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18)
                        End If

                        NumberFont = New Font("Verdana", NumberWidth)
                        SmallNumberFontSize = Int(NumberWidth / 3.5)

                        SmallNumberFont = New Font("Verdana", SmallNumberFontSize)

                        NumberWidth = Int(e.Graphics.MeasureString("M", NumberFont).Width)
                        NumberHeight = NumberFont.Height

                        ' The first grid picks both coordinates. In landscape it is centered
                        ' vertically and centered on the left quarter of the width, minus 20. In
                        ' portrait it is centered horizontally and centered on the top quarter of
                        ' the height, minus 20.
                        If i = 0 Then
                            If e.PageSettings.Landscape Then
                                l = l + Int(((e.MarginBounds.Bottom - e.MarginBounds.Top) - (NumberHeight * 9)) / 2)
                                ' Example: margin width 900 and cell width 27 give 225 - 121.5 =
                                ' 103.5, truncated to 103, then minus 20; 83 is added to the left
                                ' margin.
                                k = k + (Int(((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2)) - 20)
                            Else
                                ' The portrait case also moves the grid 20 units up from the
                                ' quarter-height center.
                                l = l + (Int((e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2) - 20)
                                k = k + Int(((e.MarginBounds.Right - e.MarginBounds.Left) - (NumberWidth * 9)) / 2)
                            End If

                        Else
                            ' The second grid changes only one coordinate and keeps the other from
                            ' the first pass, so the two grids sit side by side in landscape and
                            ' one above the other in portrait.
                            If e.PageSettings.Landscape Then
                                ' Centers the second grid at three quarters of the margin width
                                ' minus half the grid width.
                                k = Int((3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2))
                            Else
                                ' Centers the second grid at three quarters of the margin height
                                ' minus half the grid height.
                                l = Int(3 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2)
                            End If

                        End If

                        ' The cell, candidate and line drawing below matches the one-grid case;
                        ' only k, l and the font sizes differ.
                        For Row = 0 To 8
                            For Column = 0 To 8
                                If UserSudokuMatrix(Row * 9 + Column) <> 0 Then
                                    TextX = k + Column * NumberWidth
                                    TextY = l + Row * NumberHeight

                                    e.Graphics.DrawString(UserSudokuMatrix(Row * 9 + Column), NumberFont, Brushes.Black, TextX, TextY)
                                Else
                                    If chkPossibleNumbers.Checked Then
                                        SNumberX = k + 3
                                        SNumberY = l + 2
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*1*") > 0 Then
                                            e.Graphics.DrawString("1", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*2*") > 0 Then
                                            e.Graphics.DrawString("2", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*3*") > 0 Then
                                            e.Graphics.DrawString("3", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*4*") > 0 Then
                                            e.Graphics.DrawString("4", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*5*") > 0 Then
                                            e.Graphics.DrawString("5", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*6*") > 0 Then
                                            e.Graphics.DrawString("6", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*7*") > 0 Then
                                            e.Graphics.DrawString("7", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*8*") > 0 Then
                                            e.Graphics.DrawString("8", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*9*") > 0 Then
                                            e.Graphics.DrawString("9", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        myPen = New Pen(Color.Black, 3)
                        myPen2 = New Pen(Color.Gray, 1)
                        For Columns = 0 To 9
                            If Columns Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            End If
                        Next

                        For Rows = 0 To 9
                            If Rows Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            End If
                        Next
                        ' The title is placed 30 units above whichever grid was just drawn.
                        NumberFont.Dispose()
                        NumberFont = New Font("Verdana", 10, FontStyle.Bold)
                        TextX = k
                        TextY = l - 30

                        e.Graphics.DrawString("Sudoku #" & NumberOfSudoku, NumberFont, Brushes.Black, TextX, TextY)
                        NumberFont.Dispose()

                        If chkIncludeSolution.Checked = True Then
                            NumberFont = New Font("Verdana", 6, FontStyle.Bold)
                            TextX = e.MarginBounds.Left
                            ' The two solution lines are stacked, the first 10 units above the
                            ' second, so they do not print over each other.
                            If i = 0 Then
                                TextY = e.MarginBounds.Bottom - 10
                            Else
                                TextY = e.MarginBounds.Bottom
                            End If

                            e.Graphics.DrawString("Solution for Sudoku #" & NumberOfSudoku & ": " & strTekst, NumberFont, Brushes.Black, TextX, TextY)
                            NumberFont.Dispose()
                        End If

                        ' Numbering continues across passes and pages, so sheet two of a
                        ' two-per-sheet run starts at #3.
                        NumberOfSudoku = NumberOfSudoku + 1
                        myPen.Dispose()
                        myPen2.Dispose()
                        ' Released here because the next pass creates a new small font.
                        SmallNumberFont.Dispose()
                    Next

                ' Four grids per sheet in a 2 x 2 arrangement.
                Case 2

                    For i As Integer = 0 To 3
                        If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                            GenerateNewSudoku()
                        End If
                        SetPossibleNumberPrint()

                        strTekst = ""
                        For j As Integer = 0 To 80
                            If j Mod 3 = 0 And j <> 0 Then
                                strTekst = strTekst & ","
                            End If

                            If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                                strTekst = strTekst & SudokuMatrix(j)
                            Else
                                strTekst = strTekst & CheckSolution(Int(j / 9), j Mod 9)
                            End If
                        Next

                        ' Capped at 18, which keeps four grids inside the margins.
                        If Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18) > 18 Then
                            NumberWidth = 18
                        Else
                            NumberWidth = Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18)
                        End If

                        NumberFont = New Font("Verdana", NumberWidth)
                        SmallNumberFontSize = Int(NumberWidth / 3.5)

                        SmallNumberFont = New Font("Verdana", SmallNumberFontSize)

                        NumberWidth = Int(e.Graphics.MeasureString("M", NumberFont).Width)
                        NumberHeight = NumberFont.Height

                        ' The grid centers lie at one quarter and three quarters of the margin
                        ' width and height, shifted by half the top and left margins and 50 units
                        ' to the right. Pass 1 changes only k, so it keeps the row from pass 0. In
                        ' landscape, only pass 0 adds 50 to l.
                        Select Case i
                            Case 0
                                ' Example: Top 100, margin height 900 and line height 22 give 50 +
                                ' 225 - 99 = 176.
                                l = (e.MarginBounds.Top / 2) + Int((e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2)
                                If e.PageSettings.Landscape Then
                                    l = l + 50
                                End If
                                k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                            Case 1
                                k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                            Case 2
                                l = (e.MarginBounds.Top / 2) + Int(3 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2)
                                k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                            Case 3
                                l = (e.MarginBounds.Top / 2) + Int(3 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2)
                                k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                        End Select

                        ' Draws the grid at this pass's k and l with the same cell and candidate
                        ' rules as the other layouts.
                        For Row = 0 To 8
                            For Column = 0 To 8
                                If UserSudokuMatrix(Row * 9 + Column) <> 0 Then
                                    TextX = k + Column * NumberWidth
                                    TextY = l + Row * NumberHeight

                                    e.Graphics.DrawString(UserSudokuMatrix(Row * 9 + Column), NumberFont, Brushes.Black, TextX, TextY)
                                Else
                                    If chkPossibleNumbers.Checked Then
                                        SNumberX = k + 3
                                        SNumberY = l + 2
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*1*") > 0 Then
                                            e.Graphics.DrawString("1", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*2*") > 0 Then
                                            e.Graphics.DrawString("2", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*3*") > 0 Then
                                            e.Graphics.DrawString("3", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*4*") > 0 Then
                                            e.Graphics.DrawString("4", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*5*") > 0 Then
                                            e.Graphics.DrawString("5", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*6*") > 0 Then
                                            e.Graphics.DrawString("6", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*7*") > 0 Then
                                            e.Graphics.DrawString("7", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*8*") > 0 Then
                                            e.Graphics.DrawString("8", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*9*") > 0 Then
                                            e.Graphics.DrawString("9", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        myPen = New Pen(Color.Black, 3)
                        myPen2 = New Pen(Color.Gray, 1)
                        For Columns = 0 To 9
                            If Columns Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            End If
                        Next

                        For Rows = 0 To 9
                            If Rows Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            End If
                        Next
                        NumberFont.Dispose()
                        NumberFont = New Font("Verdana", 10, FontStyle.Bold)
                        TextX = k
                        TextY = l - 30

                        e.Graphics.DrawString("Sudoku #" & NumberOfSudoku, NumberFont, Brushes.Black, TextX, TextY)
                        NumberFont.Dispose()

                        If chkIncludeSolution.Checked = True Then
                            NumberFont = New Font("Verdana", 6, FontStyle.Bold)
                            TextX = e.MarginBounds.Left
                            ' Stacks four solution lines upward from the bottom margin: pass 0 at
                            ' Bottom - 30, then -20, -10 and Bottom, so they keep the puzzle
                            ' order.
                            TextY = e.MarginBounds.Bottom - (10 * (3 - i))

                            e.Graphics.DrawString("Solution for Sudoku #" & NumberOfSudoku & ": " & strTekst, NumberFont, Brushes.Black, TextX, TextY)
                            NumberFont.Dispose()
                        End If

                        ' After a full sheet of four, the next sheet's first title continues at
                        ' #5.
                        NumberOfSudoku = NumberOfSudoku + 1
                        myPen.Dispose()
                        myPen2.Dispose()
                        ' The small font is disposed for each grid, because every pass creates a
                        ' new one.
                        SmallNumberFont.Dispose()
                    Next

                ' Six grids per sheet, using a layout that depends on orientation.
                Case 3

                    For i As Integer = 0 To 5
                        If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                            GenerateNewSudoku()
                        End If
                        SetPossibleNumberPrint()

                        strTekst = ""
                        For j As Integer = 0 To 80
                            If j Mod 3 = 0 And j <> 0 Then
                                strTekst = strTekst & ","
                            End If
                            If NumberOfSudoku > 1 Or chkLastSudoku.Checked = False Then
                                strTekst = strTekst & SudokuMatrix(j)
                            Else
                                strTekst = strTekst & CheckSolution(Int(j / 9), j Mod 9)
                            End If
                        Next

                        ' Capped at 14 so that six grids fit.
                        If Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18) > 14 Then
                            NumberWidth = 14
                        Else
                            NumberWidth = Int((e.MarginBounds.Right - e.MarginBounds.Left) / 18)
                        End If

                        NumberFont = New Font("Verdana", NumberWidth)
                        ' Divides by 4 instead of 3.5 because the cells are smaller: a size of 14
                        ' gives Int(3.5) = 3.
                        SmallNumberFontSize = Int(NumberWidth / 4)

                        SmallNumberFont = New Font("Verdana", SmallNumberFontSize)

                        NumberWidth = Int(e.Graphics.MeasureString("M", NumberFont).Width)
                        NumberHeight = NumberFont.Height

                        ' Landscape uses two rows of three, with x centers at 1/6, 3/6 and 5/6 of
                        ' the width and y centers at 1/4 (plus 50) and 3/4. Portrait uses three
                        ' rows of two, with y centers at 1/6, 3/6 and 5/6 and x centers at 1/4 and
                        ' 3/4. A pass that sets only k keeps the row from the pass before it.
                        Select Case i
                            Case 0
                                If e.PageSettings.Landscape Then
                                    l = (e.MarginBounds.Top / 2) + Int((e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2) + 50
                                    ' Example: Left 100, margin width 900 and cell width 20 give
                                    ' 50 + 150 - 90 + 50 = 160 for the first landscape grid.
                                    k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    l = (e.MarginBounds.Top / 2) + Int((e.MarginBounds.Bottom - e.MarginBounds.Top) / 6) - ((NumberHeight * 9) / 2)
                                    k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50

                                End If
                            Case 1
                                If e.PageSettings.Landscape Then
                                    k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50

                                End If
                            Case 2
                                If e.PageSettings.Landscape Then
                                    k = (e.MarginBounds.Left / 2) + Int(5 * (e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    l = (e.MarginBounds.Top / 2) + Int(3 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 6) - ((NumberHeight * 9) / 2)
                                    k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50

                                End If
                            Case 3
                                If e.PageSettings.Landscape Then
                                    l = (e.MarginBounds.Top / 2) + Int(3 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 4) - ((NumberHeight * 9) / 2)
                                    k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                                End If

                            Case 4
                                If e.PageSettings.Landscape Then
                                    k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    l = (e.MarginBounds.Top / 2) + Int(5 * (e.MarginBounds.Bottom - e.MarginBounds.Top) / 6) - ((NumberHeight * 9) / 2)
                                    k = (e.MarginBounds.Left / 2) + Int((e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50

                                End If
                            Case 5
                                If e.PageSettings.Landscape Then
                                    k = (e.MarginBounds.Left / 2) + Int(5 * (e.MarginBounds.Right - e.MarginBounds.Left) / 6) - ((NumberWidth * 9) / 2) + 50
                                Else
                                    k = (e.MarginBounds.Left / 2) + Int(3 * (e.MarginBounds.Right - e.MarginBounds.Left) / 4) - ((NumberWidth * 9) / 2) + 50
                                End If

                        End Select

                        ' Same drawing of digits and candidates; with a size of 3, the candidate
                        ' offsets inside a cell are 3, 9 and 15.
                        For Row = 0 To 8
                            For Column = 0 To 8
                                If UserSudokuMatrix(Row * 9 + Column) <> 0 Then
                                    TextX = k + Column * NumberWidth
                                    TextY = l + Row * NumberHeight

                                    e.Graphics.DrawString(UserSudokuMatrix(Row * 9 + Column), NumberFont, Brushes.Black, TextX, TextY)
                                Else
                                    If chkPossibleNumbers.Checked Then
                                        SNumberX = k + 3
                                        SNumberY = l + 2
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*1*") > 0 Then
                                            e.Graphics.DrawString("1", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*2*") > 0 Then
                                            e.Graphics.DrawString("2", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*3*") > 0 Then
                                            e.Graphics.DrawString("3", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*4*") > 0 Then
                                            e.Graphics.DrawString("4", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*5*") > 0 Then
                                            e.Graphics.DrawString("5", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*6*") > 0 Then
                                            e.Graphics.DrawString("6", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 2 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*7*") > 0 Then
                                            e.Graphics.DrawString("7", SmallNumberFont, Brushes.Blue, SNumberX + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*8*") > 0 Then
                                            e.Graphics.DrawString("8", SmallNumberFont, Brushes.Blue, SNumberX + 2 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                        If InStr(PossibleNumbersPrint(Row * 9 + Column), "*9*") > 0 Then
                                            e.Graphics.DrawString("9", SmallNumberFont, Brushes.Blue, SNumberX + 4 * SmallNumberFontSize + Column * NumberWidth, SNumberY + 4 * SmallNumberFontSize + Row * NumberHeight)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        myPen = New Pen(Color.Black, 3)
                        myPen2 = New Pen(Color.Gray, 1)
                        For Columns = 0 To 9
                            If Columns Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k + Columns * NumberWidth, l, k + Columns * NumberWidth, l + 9 * NumberHeight)
                            End If
                        Next

                        For Rows = 0 To 9
                            If Rows Mod 3 = 0 Then
                                e.Graphics.DrawLine(myPen, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            Else
                                e.Graphics.DrawLine(myPen2, k, l + Rows * NumberHeight, k + 9 * NumberWidth, l + Rows * NumberHeight)
                            End If
                        Next
                        ' The label fonts are made and disposed for each grid; only the pens and
                        ' small font are released at the end of the pass.
                        NumberFont.Dispose()
                        NumberFont = New Font("Verdana", 10, FontStyle.Bold)
                        TextX = k
                        TextY = l - 30

                        e.Graphics.DrawString("Sudoku #" & NumberOfSudoku, NumberFont, Brushes.Black, TextX, TextY)
                        NumberFont.Dispose()

                        If chkIncludeSolution.Checked = True Then
                            NumberFont = New Font("Verdana", 6, FontStyle.Bold)
                            TextX = e.MarginBounds.Left
                            ' Six solution lines are stacked from Bottom - 50 for the first grid
                            ' down to Bottom for the sixth.
                            TextY = e.MarginBounds.Bottom - (10 * (5 - i))

                            e.Graphics.DrawString("Solution for Sudoku #" & NumberOfSudoku & ": " & strTekst, NumberFont, Brushes.Black, TextX, TextY)
                            NumberFont.Dispose()
                        End If

                        ' Six numbers are used per printed sheet, so the second sheet starts at
                        ' #7.
                        NumberOfSudoku = NumberOfSudoku + 1
                        myPen.Dispose()
                        myPen2.Dispose()
                        SmallNumberFont.Dispose()
                    Next
            End Select

        End If

        ' Each selected sheet count n yields 2n physical pages, and page indexes 0 to 2n - 1 are
        ' printed. For example, index 2 (three sheets) gives a limit of 5; the pages run 0 to 5,
        ' with puzzles on 0, 2 and 4.
        If NumberOfPages < ((cbNumberOfPages.SelectedIndex + 1) * 2 - 1) Then
            e.HasMorePages = True
            ' Advanced only when another page follows, so after the last page NumberOfPages equals
            ' the limit.
            NumberOfPages = NumberOfPages + 1
        Else
            e.HasMorePages = False
        End If


    End Sub

    ''' <summary>
    ''' Public, and called by PrintPage once for each puzzle that is not reused. It sets SSize to 9
    ''' before the four steps, which run in this fixed order, and passes the difficulty from
    ''' cbLevel's current index to the last step.
    ''' </summary>
    Public Sub GenerateNewSudoku()
        SSize = 9
        InitializeMainMatrix()
        SetCells()
        SetMainMatrixRelations()
        SetSudokuMatrix(cbLevel.SelectedIndex)
    End Sub

End Class
