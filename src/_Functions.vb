''' <summary>
''' Generates a 9x9 Sudoku and reduces it to a puzzle whose solution stays unique, keeping all state
''' in public module-level arrays and strings. SetCells and InitializeMainMatrix must run before
''' SetMainMatrixRelations, which builds the cell-peer matrix that every later step reads.
''' SetSudokuMatrix then fills a full grid cell by cell from candidate lists built by
''' SetCellNumberList and its helpers. It next clears cells in random order wherever
''' CheckCurrentCell shows the remaining clues still force the solution; that test uses the
''' recursive backtracking search CheckOtherSolution on the CheckSolution grid. Sets of digits and
''' cells are strings of star-delimited tokens such as "*2*5*7*", so membership looks for "*d*" and
''' removal replaces a token with a single star.
''' </summary>
Module _Functions
    'Variables
    Public NumberArray As Integer()
    ''' <summary>
    ''' AllNumbers is the full digit list built by SetNumberArray; CurrentUsedCells records, as
    ''' tokens like "*17*40*", the cells Picknumber has already handed out during clue removal.
    ''' </summary>
    Public AllNumbers, CurrentUsedCells As String
    ''' <summary>
    ''' Peer matrix over the SSize^2 cells: entry (a, b) is 1 when cells a and b share a row, column
    ''' or box, and 0 otherwise, including on the diagonal.
    ''' </summary>
    Public MainMatrix(,) As Integer
    ''' <summary>
    ''' Candidate digits for the cell being filled, parsed by SetCellNumberList; a zero length tells
    ''' SetSudokuMatrix to restart the grid.
    ''' </summary>
    Public AllowedNumber As Integer()
    ''' <summary>
    ''' Cells holds each cell's row digit followed by its column digit, e.g. "35" for row 3 column
    ''' 5; the MustHave strings are working lists rebuilt by SetMustHaveNumberList for each cell.
    ''' </summary>
    Public AllowedNumberString, Cells(), MustHaveNumberString, MustHaveNumberStringSegment, MustHaveNumberStringColumns As String
    ''' <summary>
    ''' SudokuMatrix is the complete solution in row-major order (index row*9+column);
    ''' UserSudokuMatrix is the puzzle's clues, with 0 for a blank.
    ''' </summary>
    Public SudokuMatrix, UserSudokuMatrix As Integer()
    ''' <summary>
    ''' CurrentCells counts the clues now shown; it starts at 81 and falls by one per removed clue.
    ''' </summary>
    Public SudokuMatrixStartNumbers, CurrentCells, StartCells, maksN As Integer
    ''' <summary>
    ''' Copy of the solution indexed (row, column), read by CheckCurrentCell's chain search.
    ''' </summary>
    Public NumberRow(8, 8) As Integer
    ''' <summary>
    ''' Clue counters per digit (digit d at index d-1), per box (index from SearchSegmentIndex), per
    ''' row and per column; each starts at 9.
    ''' </summary>
    Public NumbersUsed(8), SegmentNumber(8), RowsNumber(8), ColsNumber(8) As Integer
    ''' <summary>
    ''' Grid searched by CheckOtherSolution, indexed (row, column), with 0 for a blank.
    ''' </summary>
    Public CheckSolution(8, 8) As Integer
    ''' <summary>
    ''' Candidate strings per cell for the grid in UserSolvingSudokuMatrix; a filled cell gets "".
    ''' </summary>
    Public PossibleNumberPerCell As String()
    ''' <summary>
    ''' Candidate strings per cell computed from the clue grid UserSudokuMatrix alone.
    ''' </summary>
    Public PossibleNumbersPrint() As String
    Public Selectedfile As Boolean
    ''' <summary>
    ''' Column-5 digits carried from the column-5 pass of SetMustHaveNumberColumns into its column-6
    ''' pass.
    ''' </summary>
    Public CString As String
    ''' <summary>
    ''' Starts equal to the clue grid; SetPossibleNumberPerCell and SetCheckSolutionForUser read it.
    ''' </summary>
    Public UserSolvingSudokuMatrix() As Integer
    ''' <summary>
    ''' Side length of the grid; boxes are Sqrt(SSize) wide. Loops written with 81 and 9 assume
    ''' SSize = 9, and Cells needs single-digit rows and columns.
    ''' </summary>
    Public SSize As Integer
    Public SelectedNumber As Integer
    Public Load_Save As String
    ''' <summary>
    ''' One token string per band, e.g. "*4*5*6*", used to test whether two rows or columns fall in
    ''' the same box.
    ''' </summary>
    Public Interval As String()
    ''' <summary>
    ''' Sizes MainMatrix to SSize^2 square, clears it, and resets every counter to a full grid: 9
    ''' per digit, box, row and column, 81 clues, no cells visited. SetSudokuMatrix only adjusts
    ''' these values and never resets them, and Picknumber needs CurrentUsedCells empty, so this
    ''' must run before each new puzzle.
    ''' </summary>
    Public Sub InitializeMainMatrix()
        Dim i1, j1 As Integer
        ReDim MainMatrix(0 To (Math.Pow(SSize, 2) - 1), 0 To (Math.Pow(SSize, 2) - 1))
        For i1 = 0 To (Math.Pow(SSize, 2) - 1)
            For j1 = 0 To (Math.Pow(SSize, 2) - 1)
                MainMatrix(i1, j1) = 0
            Next
        Next

        For i1 = 0 To 8
            NumbersUsed(i1) = 9
            SegmentNumber(i1) = 9
            RowsNumber(i1) = 9
            ColsNumber(i1) = 9
            CurrentCells = 81
            CurrentUsedCells = ""
        Next
    End Sub

    ''' <summary>
    ''' Fills NumberArray with a random ordering of 1..SSize, redrawing while the value already sits
    ''' in a filled slot; the freshly ReDimmed array holds 0s, so a draw can never match an unfilled
    ''' slot. AllNumbers takes positions i1+1, not the drawn values, so for SSize 9 it is always
    ''' "*1*2*3*4*5*6*7*8*9*".
    ''' </summary>
    Public Sub SetNumberArray()
        Dim i1, j1, randomgetal As Integer
        Dim repeated As Boolean
        ReDim NumberArray(SSize - 1)
        AllNumbers = ""
        For i1 = 0 To SSize - 1
            repeated = True
            Do While repeated
                Randomize()
                ' Rnd lies in [0, 1), so this gives 1..SSize.
                randomgetal = Int((SSize * Rnd()) + 1)
                repeated = False
                For j1 = 0 To i1
                    If randomgetal = NumberArray(j1) Then
                        repeated = True
                        Exit For
                    End If
                Next
                If repeated = False Then
                    NumberArray(i1) = randomgetal
                    If i1 = 0 Then
                        AllNumbers = "*1*"
                    Else : AllNumbers = AllNumbers & CStr(i1 + 1) & "*"
                    End If
                End If
            Loop
        Next
    End Sub

    ''' <summary>
    ''' For SSize 9, Cells runs from "11" to "99" and Interval becomes "*1*2*3*", "*4*5*6*" and
    ''' "*7*8*9*". Each Interval entry starts as Nothing, which concatenates as an empty string.
    ''' </summary>
    Public Sub SetCells()
        Dim column, row, i1 As Integer
        ReDim Cells(0 To Math.Pow(SSize, 2) - 1)
        i1 = 0
        For row = 1 To SSize
            For column = 1 To SSize
                Cells(i1) = CStr(row) & CStr(column)
                i1 = i1 + 1
            Next
        Next

        ReDim Interval(0 To CInt(Math.Sqrt(SSize)) - 1)
        For i1 = 0 To CInt(Math.Sqrt(SSize)) - 1
            For column = 1 To Math.Sqrt(SSize)
                Interval(i1) = Interval(i1) & "*" & CStr(i1 * CInt(Math.Sqrt(SSize)) + column)
            Next
            Interval(i1) = Interval(i1) & "*"
        Next
    End Sub

    ''' <summary>
    ''' Visits each unordered pair once (j1 starts at i1) and writes both entries, so the matrix
    ''' stays symmetric. A box match needs both rows and both columns inside one Interval string:
    ''' "12" and "23" differ in row and column, but rows 1, 2 and columns 2, 3 all sit in "*1*2*3*",
    ''' so they are peers. For SSize 9 each cell gets 20 peers.
    ''' </summary>
    Public Sub SetMainMatrixRelations()
        Dim i1, j1, i2 As Integer
        Dim sameRow, sameColumn As Boolean

        For i1 = 0 To Math.Pow(SSize, 2) - 1
            For j1 = i1 To Math.Pow(SSize, 2) - 1
                If Not (i1 = j1) Then
                    sameRow = False
                    sameColumn = False
                    If Left(Cells(i1), 1) = Left(Cells(j1), 1) Then
                        MainMatrix(i1, j1) = 1
                        MainMatrix(j1, i1) = 1
                    Else
                        If Right(Cells(i1), 1) = Right(Cells(j1), 1) Then
                            MainMatrix(i1, j1) = 1
                            MainMatrix(j1, i1) = 1
                        Else
                            For i2 = 0 To CInt(Math.Sqrt(SSize)) - 1
                                If InStr(Interval(i2), "*" & Left(Cells(i1), 1) & "*") > 0 And InStr(Interval(i2), "*" & Left(Cells(j1), 1) & "*") > 0 Then sameRow = True
                                If InStr(Interval(i2), "*" & Right(Cells(i1), 1) & "*") > 0 And InStr(Interval(i2), "*" & Right(Cells(j1), 1) & "*") > 0 Then sameColumn = True
                            Next
                            If sameRow And sameColumn Then
                                MainMatrix(i1, j1) = 1
                                MainMatrix(j1, i1) = 1
                            End If
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills SudokuMatrix in row-major order, then treats all 81 cells as clues and visits each
    ''' once in random order, blanking it unless CheckCurrentCell says it is needed. Level then
    ''' decides how many solution digits are revealed again.
    ''' </summary>
    Public Sub SetSudokuMatrix(ByVal Level As Integer)
        Dim number, cell, i1 As Integer
        SetNumberArray()
        ReDim SudokuMatrix(0 To Math.Pow(SSize, 2) - 1)
        ReDim UserSudokuMatrix(0 To Math.Pow(SSize, 2) - 1)
        ReDim UserSolvingSudokuMatrix(0 To Math.Pow(SSize, 2) - 1)
        ReDim PossibleNumberPerCell(0 To Math.Pow(SSize, 2) - 1)

        For i1 = 0 To Math.Pow(SSize, 2) - 1
            SudokuMatrix(i1) = 0
        Next

        cell = 0
        While cell < Math.Pow(SSize, 2)
            ' Candidates exclude every digit held by an already-filled peer, so a grid that
            ' reaches the last cell is valid.
            SetCellNumberList(cell)
            If AllowedNumber.Length > 0 Then
                Randomize()
                SudokuMatrix(cell) = AllowedNumber(Int(AllowedNumber.Length * Rnd() + 1) - 1)
                cell = cell + 1
            Else
                For i1 = 0 To Math.Pow(SSize, 2) - 1
                    SudokuMatrix(i1) = 0
                    cell = 0
                Next
            End If
        End While
        ' NumberRow must hold the solution before clue removal, because CheckCurrentCell reads it.
        SetNumberRow()

        For i1 = 0 To 80
            UserSudokuMatrix(i1) = SudokuMatrix(i1)
            UserSolvingSudokuMatrix(i1) = SudokuMatrix(i1)
        Next
        For i1 = 0 To 80
            ' Picknumber runs before SetCurrentCell and never repeats a cell, so these 81 calls
            ' visit every cell exactly once.
            SetCurrentCell(Picknumber)
        Next
        Randomize()
        ' The loop below runs number+1 times: Level 3 reveals none, Level 2 reveals 3 to 5, Level
        ' 1 reveals 10 to 14, and Level 0 reveals 1 to 10. Any other Level leaves number at 0, so
        ' one cell is revealed.
        Select Case Level
            Case 3 : number = -1
            Case 2 : number = Int(3 * Rnd() + 3) - 1
            Case 1 : number = Int(5 * Rnd() + 10) - 1
            Case 0 : number = Int(10 * Rnd() + 1) - 1
        End Select
        For cell = 0 To number
            SelectAndSetNumberToCell()
        Next
        ' CheckSolution held the uniqueness checks' grids; it keeps this puzzle's solution, which
        ' printing reads when it reuses the last puzzle.
        For i1 = 0 To 80
            CheckSolution(Int(i1 / 9), i1 Mod 9) = SudokuMatrix(i1)
        Next
    End Sub

    ''' <summary>
    ''' Draws random cells until it hits a blank, shows its solution digit in both user grids, and
    ''' raises the same counters SetCurrentCell lowers. At least one blank must exist, or the loop
    ''' never ends.
    ''' </summary>
    Public Sub SelectAndSetNumberToCell()
        Dim cell As Integer
        Dim cellToSetNumber As Boolean
        While Not cellToSetNumber
            Randomize()
            cell = Int(81 * Rnd())
            If UserSudokuMatrix(cell) = 0 Then
                UserSudokuMatrix(cell) = SudokuMatrix(cell)
                UserSolvingSudokuMatrix(cell) = SudokuMatrix(cell)
                ' SearchSegmentIndex takes a one-based row and column, hence the +1 on both.
                SegmentNumber(SearchSegmentIndex(Int(cell / 9) + 1, cell Mod 9 + 1)) = SegmentNumber(SearchSegmentIndex(Int(cell / 9) + 1, cell Mod 9 + 1)) + 1
                RowsNumber(Int(cell / 9)) = RowsNumber(Int(cell / 9)) + 1
                ColsNumber(cell Mod 9) = ColsNumber(cell Mod 9) + 1
                NumbersUsed(SudokuMatrix(cell) - 1) = NumbersUsed(SudokuMatrix(cell) - 1) + 1
                CurrentCells = CurrentCells + 1
                cellToSetNumber = True
            End If
        End While
    End Sub

    ''' <summary>
    ''' False from CheckCurrentCell means the other clues still force this digit, so the cell is
    ''' blanked and its counters drop. True means the clue must stay; the restore in the Else branch
    ''' is needed because CheckCurrentCell may already have zeroed the cell before its backtracking
    ''' search.
    ''' </summary>
    Public Sub SetCurrentCell(ByVal cell As Integer)
        Dim row, colomn As Integer
        row = Int(cell / 9)
        colomn = cell Mod 9

        If CheckCurrentCell(row, colomn) = False Then
            UserSudokuMatrix(row * 9 + colomn) = 0
            UserSolvingSudokuMatrix(row * 9 + colomn) = 0
            SegmentNumber(SearchSegmentIndex(row + 1, colomn + 1)) = SegmentNumber(SearchSegmentIndex(row + 1, colomn + 1)) - 1
            RowsNumber(row) = RowsNumber(row) - 1
            ColsNumber(colomn) = ColsNumber(colomn) - 1
            NumbersUsed(SudokuMatrix(row * 9 + colomn) - 1) = NumbersUsed(SudokuMatrix(row * 9 + colomn) - 1) - 1
            CurrentCells = CurrentCells - 1
        Else
            UserSudokuMatrix(row * 9 + colomn) = SudokuMatrix(row * 9 + colomn)
        End If
    End Sub

    ''' <summary>
    ''' Lists the unvisited cells, picks one uniformly and records it. The size CurrentCells is
    ''' enough: it equals 81 minus the clues removed, the unvisited count is 81 minus the cells
    ''' visited, and only a visited cell can be removed.
    ''' </summary>
    Public Function Picknumber() As Integer
        Dim unpickedCells(0 To CurrentCells - 1) As Integer
        Dim y, x As Integer
        y = -1
        For x = 0 To 80
            ' Searching "*1*" cannot match inside "*17*", so each cell number is tested exactly.
            If InStr(CurrentUsedCells, "*" & CStr(x) & "*") = 0 Then
                y = y + 1
                unpickedCells(y) = x
            End If
        Next
        Randomize()
        x = Int((y + 1) * Rnd())
        ' The first token gets a leading star so that every recorded number ends up wrapped as
        ' "*n*".
        If CurrentUsedCells = "" Then
            CurrentUsedCells = "*"
        End If
        CurrentUsedCells = CurrentUsedCells & CStr(unpickedCells(x)) & "*"
        Return unpickedCells(x)
    End Function

    ''' <summary>
    ''' Returns True when the clue at (row, colomn) must stay, because blanking it would allow
    ''' another completion, and False when the other clues still force its digit. Two shortcut
    ''' passes look for a swappable cycle among blank cells. If none is found, the cell is blanked
    ''' and every other peer-compatible digit is tried through CheckOtherSolution.
    ''' </summary>
    Public Function CheckCurrentCell(ByVal row As Integer, ByVal colomn As Integer) As Boolean
        Dim tempCheckNumberArray(9) As Integer
        Dim c, number, i, loopCounter As Integer
        ' Row pass over blank cells in this column, in other rows of the same band. Example:
        ' solution 5 at (0,0), 3 at (1,0), 3 at (0,4) and 5 at (1,4), with the last three blank.
        ' The chain starts at 3, finds column 4, where row 0 holds 3 and both rows are blank, and
        ' reads 5 from (1,4), matching this cell.
        For tempRow = 0 To 8
            loopCounter = 0
            If UserSudokuMatrix(tempRow * 9 + colomn) = 0 And Not tempRow = row And SameSegment(row, tempRow) Then
                number = NumberRow(tempRow, colomn)
                While loopCounter < 8 And number > -1
                    For j = 0 To 8
                        If j <> colomn Then
                            If NumberRow(row, j) = number And UserSudokuMatrix(row * 9 + j) = 0 And UserSudokuMatrix(tempRow * 9 + j) = 0 Then
                                number = NumberRow(tempRow, j)
                                Exit For
                            End If
                        End If
                    Next
                    ' The chain is back at its starting digit without reaching this cell's digit,
                    ' so -1 ends the While.
                    If number = NumberRow(tempRow, colomn) Then number = -1
                    ' Closing on this cell's digit means the two rows' values on the chain columns
                    ' form a cycle. Swapping them keeps each row's digits and each column's, and
                    ' each box's because the rows share a band, so blanking this cell would leave
                    ' two solutions.
                    If number = NumberRow(row, colomn) Then
                        Return True
                    End If
                    loopCounter = loopCounter + 1
                End While
            End If
        Next

        ' Column pass: the same chain search with rows and columns exchanged; SameSegment only
        ' compares index ranges, so it serves columns as well.
        For tempColoumn = 0 To 8
            loopCounter = 0
            If UserSudokuMatrix(row * 9 + tempColoumn) = 0 And Not tempColoumn = colomn And SameSegment(colomn, tempColoumn) Then
                number = NumberRow(row, tempColoumn)
                While loopCounter < 8 And number > -1
                    For j = 0 To 8
                        If j <> row Then
                            If NumberRow(j, colomn) = number And UserSudokuMatrix(j * 9 + colomn) = 0 And UserSudokuMatrix(j * 9 + tempColoumn) = 0 Then
                                number = NumberRow(j, tempColoumn)
                                Exit For
                            End If
                        End If
                    Next
                    If number = NumberRow(row, tempColoumn) Then number = -1
                    If number = NumberRow(row, colomn) Then
                        Return True
                    End If
                    loopCounter = loopCounter + 1
                End While
            End If
        Next
        ' Blank the cell so the peer scan and SetCheckSolution see the puzzle without it.
        UserSudokuMatrix(row * 9 + colomn) = 0

        ' Index d holds d while digit d is still possible; index 0 is never used, since only peers
        ' with values above 0 strike anything.
        For i = 1 To 9
            tempCheckNumberArray(i) = i
        Next

        For i = 0 To 80

            If MainMatrix(i, row * 9 + colomn) = 1 And UserSudokuMatrix(i) > 0 Then tempCheckNumberArray(UserSudokuMatrix(i)) = 0
        Next

        ' The solution digit never conflicts with the clues, so c is at least 1; when c is 1 the
        ' cell is forced and False is returned.
        c = 0
        For i = 1 To 9
            If tempCheckNumberArray(i) > 0 Then
                c = c + 1
            End If
        Next
        If c > 1 Then
            For t = 1 To 9
                ' Each alternative digit goes into a fresh CheckSolution copy; if the search
                ' completes the grid, a second solution exists.
                If tempCheckNumberArray(t) > 0 And Not tempCheckNumberArray(t) = SudokuMatrix(row * 9 + colomn) Then
                    SetCheckSolution(row, colomn, tempCheckNumberArray(t))
                    If CheckOtherSolution() = True Then Return True
                End If
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' True when both zero-based indices fall in the same group of three. And binds tighter than Or
    ''' in VB, so the condition is three range tests: (1, 2) gives True and (2, 3) gives False.
    ''' </summary>
    Public Function SameSegment(ByVal row As Integer, ByVal temprow As Integer) As Boolean
        If row >= 0 And row <= 2 And temprow >= 0 And temprow <= 2 Or row >= 3 And row <= 5 And temprow >= 3 And temprow <= 5 Or row >= 6 And row <= 8 And temprow >= 6 And temprow <= 8 Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the row-major solution into NumberRow(row, column).
    ''' </summary>
    Public Sub SetNumberRow()

        Dim r1, c1 As Integer

        For r1 = 0 To 8

            For c1 = 0 To 8
                NumberRow(r1, c1) = SudokuMatrix(r1 * 9 + c1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Overwrites all of CheckSolution with the clue grid plus Value at one cell, so nothing from
    ''' an earlier search carries over.
    ''' </summary>
    Public Sub SetCheckSolution(ByVal row As Integer, ByVal colomn As Integer, ByVal Value As Integer)
        Dim r1, c1 As Integer
        For r1 = 0 To 8
            For c1 = 0 To 8
                If r1 = row And c1 = colomn Then
                    CheckSolution(r1, c1) = Value
                Else
                    CheckSolution(r1, c1) = UserSudokuMatrix(r1 * 9 + c1)
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Loads UserSolvingSudokuMatrix into CheckSolution in the same (row, column) layout, so
    ''' CheckOtherSolution can search from that grid.
    ''' </summary>
    Public Sub SetCheckSolutionForUser()

        Dim r1, c1 As Integer
        For r1 = 0 To 8
            For c1 = 0 To 8

                CheckSolution(r1, c1) = UserSolvingSudokuMatrix(r1 * 9 + c1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds AllowedNumber for cell i while SudokuMatrix is filled in order. It starts from
    ''' AllNumbers and strikes each digit held by a peer among cells 0..i; later cells are still 0,
    ''' and MainMatrix(i, i) is 0.
    ''' </summary>
    Public Sub SetCellNumberList(ByVal i As Integer)
        Dim tempNumber As String
        Dim numberCount, LoopCounter As Integer
        Dim cellString As String = ""
        AllowedNumberString = AllNumbers

        For LoopCounter = 0 To i
            ' Replacing with "*" keeps the delimiters, so "*1*2*3*" minus 2 becomes "*1*3*"; once
            ' every digit is struck, only "*" remains, which is normalised to "".
            If MainMatrix(LoopCounter, i) = 1 Then AllowedNumberString = Replace(AllowedNumberString, "*" & CStr(SudokuMatrix(LoopCounter)) & "*", "*")
            If AllowedNumberString = "*" Then AllowedNumberString = ""
        Next

        ' This may narrow AllowedNumberString itself, through SetProposalNumber, and sets
        ' MustHaveNumberString to the preferred digits.
        SetMustHaveNumberList(i)
        If Not MustHaveNumberString = "" Then
            ' Takes the leading "*d*" token (Left up to the second star), removes it, and keeps d
            ' only if it is still allowed. An empty result leaves AllowedNumberString unchanged.
            Do While Not MustHaveNumberString = ""
                tempNumber = Left(MustHaveNumberString, InStr(2, MustHaveNumberString, "*"))
                MustHaveNumberString = Replace(MustHaveNumberString, tempNumber, "*")
                If InStr(AllowedNumberString, tempNumber) > 0 Then
                    tempNumber = Replace(tempNumber, "*", "")
                    If cellString = "" Then
                        cellString = "*" & tempNumber & "*"
                    Else
                        cellString = cellString & tempNumber & "*"
                    End If
                End If
                If MustHaveNumberString = "*" Then MustHaveNumberString = ""
            Loop
        End If
        If Not cellString = "" Then AllowedNumberString = cellString
        ' The digit count is the number of stars minus one: "*2*5*7*" has four stars and three
        ' digits. An empty string gives -1, clamped to 0, so AllowedNumber becomes a zero-length
        ' array.
        numberCount = Len(AllowedNumberString) - Len(Replace(AllowedNumberString, "*", "")) - 1
        If numberCount < 0 Then numberCount = 0
        ReDim AllowedNumber(0 To numberCount - 1)

        numberCount = 0

        Do While Not (AllowedNumberString = "")
            tempNumber = Left(AllowedNumberString, InStr(2, AllowedNumberString, "*"))
            AllowedNumberString = Replace(AllowedNumberString, tempNumber, "*")
            tempNumber = Replace(tempNumber, "*", "")
            AllowedNumber(numberCount) = CInt(tempNumber)
            If AllowedNumberString = "*" Then AllowedNumberString = ""
            numberCount = numberCount + 1
        Loop
    End Sub

    ''' <summary>
    ''' row and i1 come from i+1. For a cell not in the last column they are its one-based row and
    ''' column (i=13 gives row 2, i1 5); for a last-column cell i1 is 0 and row is the next row
    ''' (i=17 gives row 3, i1 0). Many positions get no narrowing at all, and MustHaveNumberString
    ''' then stays "".
    ''' </summary>
    Public Sub SetMustHaveNumberList(ByVal i As Integer)
        Dim i2, row, i1, tempRow, tempPosition, column As Integer
        Dim tempNumber As String
        MustHaveNumberString = ""
        MustHaveNumberStringSegment = ""
        MustHaveNumberStringColumns = ""
        row = Int((i + 1) / SSize) + 1
        i1 = (i + 1) Mod SSize
        If row = 1 Or row = 9 Or row = 10 Or ((row = 2 Or row = 3) And i1 Mod 9 < 4) Or i1 = 9 Or i1 = 3 Or (row = 4 And i1 Mod 9 < 7) Then
            'No work for you
        Else
            If (row > 4 And i1 Mod 9 < 4) Or (i1 = 7 Or i1 = 8) Or row = 7 Then
                SetProposalNumber(row, i1)
            Else
                If i1 Mod 9 > 3 And i1 Mod 9 < 7 Then
                    ' Zero-based first row of the band: row 2 or 3 gives 0, row 5 or 6 gives 3,
                    ' and row 8 gives 6.
                    If row Mod Math.Sqrt(SSize) > 0 Then
                        tempRow = CInt(row - row Mod Math.Sqrt(SSize))
                    Else
                        tempRow = CInt(row - Math.Sqrt(SSize))
                    End If
                    ' Collects digits already placed in columns 7-9 of this band that are still
                    ' allowed here; unfilled cells hold 0 and are skipped.
                    For i2 = tempRow To tempRow + Math.Sqrt(SSize) - 1
                        For column = 7 To 9
                            tempPosition = i2 * 9 + column - 1
                            If Not SudokuMatrix(tempPosition) = 0 Then
                                If InStr(AllowedNumberString, "*" & SudokuMatrix(tempPosition) & "*") > 0 Then
                                    If MustHaveNumberStringSegment = "" Then
                                        MustHaveNumberStringSegment = "*" & SudokuMatrix(tempPosition) & "*"
                                    Else
                                        MustHaveNumberStringSegment = MustHaveNumberStringSegment & SudokuMatrix(tempPosition) & "*"
                                    End If
                                End If
                            End If
                        Next
                    Next
                    CString = ""
                    MustHaveNumberStringColumns = ""
                    ' Column digits for the columns to the right of this cell, kept only if they
                    ' are also in the segment list; when none survive, the segment list itself is
                    ' used.
                    SetMustHaveNumberColumns(row, i1 + 1)
                    If Not MustHaveNumberStringColumns = "" Then
                        Do While Not MustHaveNumberStringColumns = ""
                            tempNumber = Left(MustHaveNumberStringColumns, InStr(2, MustHaveNumberStringColumns, "*"))
                            MustHaveNumberStringColumns = Replace(MustHaveNumberStringColumns, tempNumber, "*")
                            If InStr(MustHaveNumberStringSegment, tempNumber) > 0 Then
                                tempNumber = Replace(tempNumber, "*", "")
                                If MustHaveNumberString = "" Then
                                    MustHaveNumberString = "*" & tempNumber & "*"
                                Else
                                    MustHaveNumberString = MustHaveNumberString & tempNumber & "*"
                                End If

                            End If
                            If MustHaveNumberStringColumns = "*" Then MustHaveNumberStringColumns = ""
                        Loop
                    End If
                    If MustHaveNumberString = "" And Not MustHaveNumberStringSegment = "" Then MustHaveNumberString = MustHaveNumberStringSegment

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Scans one-based column c in the rows above one-based row r. For column 5 it collects into
    ''' CString the digits also in the segment list, then repeats for column 6, so the caller clears
    ''' CString first. For other columns, an empty CString means gathering that column's
    ''' segment-list digits. Otherwise each pass resets MustHaveNumberStringColumns to CString and
    ''' appends that row's digit, unless the digit is already there and absent from the segment
    ''' list.
    ''' </summary>
    Public Sub SetMustHaveNumberColumns(ByVal r As Integer, ByVal c As Integer)
        Dim i1, tempPosition As Integer
        For i1 = 0 To r - 2
            tempPosition = i1 * SSize + (c - 1)
            If c = 5 Then
                If InStr(MustHaveNumberStringSegment, "*" & SudokuMatrix(tempPosition) & "*") > 0 Then
                    If CString = "" Then
                        CString = "*" & SudokuMatrix(tempPosition) & "*"
                    Else
                        CString = CString & SudokuMatrix(tempPosition) & "*"
                    End If
                End If
            Else
                If Not CString = "" Then
                    MustHaveNumberStringColumns = CString
                    If (InStr(MustHaveNumberStringColumns, "*" & SudokuMatrix(tempPosition) & "*") = 0) Or InStr(MustHaveNumberStringSegment, "*" & SudokuMatrix(tempPosition) & "*") > 0 Then
                        MustHaveNumberStringColumns = MustHaveNumberStringColumns & CStr(SudokuMatrix(tempPosition)) & "*"
                    End If
                Else
                    If InStr(MustHaveNumberStringSegment, "*" & CStr(SudokuMatrix(tempPosition)) & "*") > 0 Then
                        If MustHaveNumberStringColumns = "" Then
                            MustHaveNumberStringColumns = "*" & CStr(SudokuMatrix(tempPosition)) & "*"
                        Else
                            MustHaveNumberStringColumns = MustHaveNumberStringColumns & CStr(SudokuMatrix(tempPosition)) & "*"
                        End If
                    End If
                End If
            End If
        Next
        If c = 5 Then SetMustHaveNumberColumns(r, c + 1)
    End Sub

    ''' <summary>
    ''' Gathers the digits at positions 9*k+c for k = 0..r-1 that are still allowed. If any are
    ''' found, AllowedNumberString becomes that list; if none are, it is left untouched. Example:
    ''' cell i=42 gives r=5, c=7, so positions 7, 16, 25, 34 and 43 are read; 43 is not yet filled,
    ''' and its 0 never matches.
    ''' </summary>
    Public Sub SetProposalNumber(ByVal r As Integer, ByVal c As Integer)
        Dim i1, tempPosition As Integer
        Dim ProposalNumber As String = ""
        For i1 = 0 To r - 1
            tempPosition = 9 * i1 + c
            If InStr(AllowedNumberString, "*" & SudokuMatrix(tempPosition) & "*") > 0 Then
                If ProposalNumber = "" Then
                    ProposalNumber = "*" & SudokuMatrix(tempPosition) & "*"
                Else
                    ProposalNumber = ProposalNumber & SudokuMatrix(tempPosition) & "*"
                End If
            End If
        Next
        If Not ProposalNumber = "" Then
            AllowedNumberString = ProposalNumber
        End If
    End Sub
    ''' <summary>
    ''' For each blank in UserSolvingSudokuMatrix, strikes the digits of filled peers from the full
    ''' list, so peers holding 1 to 7 leave "*8*9*". PossibleNumberPerCell must already be sized,
    ''' which SetSudokuMatrix does.
    ''' </summary>
    Public Sub SetPossibleNumberPerCell()
        Dim templist As String
        For counter = 0 To 80
            templist = "*1*2*3*4*5*6*7*8*9*"
            If UserSolvingSudokuMatrix(counter) = 0 Then
                For i = 0 To 80
                    If Not counter = i Then
                        If MainMatrix(counter, i) = 1 And Not UserSolvingSudokuMatrix(i) = 0 Then
                            templist = Replace(templist, "*" & CStr(UserSolvingSudokuMatrix(i)) & "*", "*")
                        End If
                        If templist = "*" Then templist = ""
                    End If
                Next
            Else : templist = ""
            End If
            PossibleNumberPerCell(counter) = templist
        Next
    End Sub

    ''' <summary>
    ''' Same candidate scan as SetPossibleNumberPerCell, but over the clues only, into
    ''' PossibleNumbersPrint, which this method sizes itself.
    ''' </summary>
    Public Sub SetPossibleNumberPrint()
        Dim templist As String
        ReDim PossibleNumbersPrint(0 To (Math.Pow(SSize, 2) - 1))
        For counter = 0 To 80
            templist = "*1*2*3*4*5*6*7*8*9*"
            If UserSudokuMatrix(counter) = 0 Then
                For i = 0 To 80
                    If Not counter = i Then
                        If MainMatrix(counter, i) = 1 And Not UserSudokuMatrix(i) = 0 Then
                            templist = Replace(templist, "*" & CStr(UserSudokuMatrix(i)) & "*", "*")
                        End If
                        If templist = "*" Then templist = ""
                    End If
                Next
            Else : templist = ""
            End If
            PossibleNumbersPrint(counter) = templist
        Next
    End Sub

    ''' <summary>
    ''' Maps a one-based row and column to a zero-based box index in row-major box order: r=5, c=8
    ''' gives 5. It has no As clause, so it returns Object.
    ''' </summary>
    Public Function SearchSegmentIndex(ByVal r As Integer, ByVal c As Integer)
        Dim temp
        Select Case r
            Case 1, 2, 3
                Select Case c
                    Case 1, 2, 3
                        temp = 0
                    Case 4, 5, 6
                        temp = 1
                    Case 7, 8, 9
                        temp = 2
                End Select
            Case 4, 5, 6
                Select Case c
                    Case 1, 2, 3
                        temp = 3
                    Case 4, 5, 6
                        temp = 4
                    Case 7, 8, 9
                        temp = 5
                End Select
            Case 7, 8, 9
                Select Case c
                    Case 1, 2, 3
                        temp = 6
                    Case 4, 5, 6
                        temp = 7
                    Case 7, 8, 9
                        temp = 8
                End Select
        End Select
        Return temp
    End Function

    ''' <summary>
    ''' Depth-first search over CheckSolution: it picks the blank with the fewest candidates, tries
    ''' each candidate and recurses. On success the grid is left filled; on failure the chosen cell
    ''' is reset to 0.
    ''' </summary>
    Public Function CheckOtherSolution() As Boolean
        Dim fewestCandidates As Integer
        Dim bestPref(9) As Integer
        Dim r, c As Integer
        Dim bestRow, bestColumn As Integer
        Dim found As Boolean

        ' The count can be at most 9, so a value still at 10 after the scan means no blank
        ' remains.
        fewestCandidates = 10
        For r = 0 To 8
            For c = 0 To 8
                If CheckSolution(r, c) = 0 Then
                    Dim counter As Integer
                    Dim preference(9) As Integer

                    For i = 1 To 9
                        preference(i) = i
                    Next

                    For i2 = 0 To 80
                        If MainMatrix(i2, r * 9 + c) = 1 Then
                            ' A blank peer writes index 0, which is never read. The strict < below
                            ' keeps the first cell in row-major order when counts tie.
                            preference(CheckSolution(Int(i2 / 9), i2 Mod 9)) = 0
                        End If
                    Next

                    counter = 0
                    For i = 1 To 9
                        If preference(i) > 0 Then
                            counter = counter + 1
                        End If
                    Next

                    If counter < fewestCandidates Then
                        fewestCandidates = counter
                        bestPref = preference
                        bestRow = r
                        bestColumn = c

                    End If
                End If

            Next
        Next
        If fewestCandidates = 10 Then
            Return True
        End If

        ' A blank with no candidates is a contradiction on this branch.
        If fewestCandidates = 0 Then
            Return False
        End If

        For i = 1 To 9
            If (bestPref(i) <> 0) Then
                CheckSolution(bestRow, bestColumn) = bestPref(i)
                found = CheckOtherSolution()

                If found = True Then
                    Return (True)
                End If
            End If
        Next

        ' Restore the cell before reporting failure, so the caller's loop tries its next digit on
        ' an unchanged grid.
        CheckSolution(bestRow, bestColumn) = 0
        Return (False)
    End Function

End Module
