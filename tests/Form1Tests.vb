Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit

Public Class Form1Tests
    ''' <summary>
    ''' Expected texts are built with the platform line break, so they compare equal only if the
    ''' form writes that same break after each line.
    ''' </summary>
    Private ReadOnly NL As String = Environment.NewLine
    ''' <summary>
    ''' Set by Open and read by Saved and the load test, so Saved only works on a form that came
    ''' from Open.
    ''' </summary>
    Private csvPath As String

    ''' <summary>
    ''' The string indexer looks only at the form's direct children, so a control nested inside a
    ''' container would come back as Nothing.
    ''' </summary>
    Private Function Ctl(form As Form1, name As String) As Control
        Return form.Controls(name)
    End Function

    Private Function Grid(form As Form1) As DataGridView
        Return DirectCast(Ctl(form, "dgvCSV"), DataGridView)
    End Function

    Private Function Status(form As Form1) As String
        Return Ctl(form, "lblLoadingStatus").Text
    End Function

    Private Sub Click(form As Form1, name As String)
        DirectCast(Ctl(form, name), Button).PerformClick()
    End Sub

    Private Function WriteCsv(text As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        ' The input is written without a BOM, so any BOM found later in the file can only come
        ' from the save.
        IO.File.WriteAllText(file, text, New UTF8Encoding(False))
        Return file
    End Function

    ''' <summary>
    ''' Shows Form1 and loads the file as the Load CSV button does after its file dialog: the
    ''' modal dialog stands in the way, so the path and the load are reached by reflection.
    ''' </summary>
    Private Function Open(text As String) As Form1
        ' The form is shown before loading, as in normal use; its controls exist before the load
        ' fills them.
        Dim form As New Form1()
        form.Show()
        csvPath = WriteCsv(text)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The private path is set first so that the later Save click writes back to this same
        ' temporary file.
        GetType(Form1).GetField("csvFilePath", flags).SetValue(form, csvPath)
        GetType(Form1).GetMethod("LoadCSVData", flags).Invoke(form, New Object() {csvPath})
        Return form
    End Function

    ''' <summary>Clicks Save CSV and returns the file's text; a BOM would show in it.</summary>
    Private Function Saved(form As Form1) As String
        Click(form, "SaveCSVButton")
        ' GetString keeps a leading BOM as the character U+FEFF, so an equality check against
        ' plain text fails if the save adds one.
        Return Encoding.UTF8.GetString(File.ReadAllBytes(csvPath))
    End Function

    ''' <summary>Runs the action and closes every message box it opens; returns their captions.</summary>
    Private Function Messages(action As Action) As List(Of String)
        Dim captions As New List(Of String)()
        ' Ticks arrive while a message box's modal loop blocks the action, so each box gets closed
        ' and the action can return instead of hanging the test.
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The list is copied first because closing a form removes it
                                   ' from OpenForms during the loop.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' Form1 windows, including those left open by other tests,
                                       ' are skipped; any other open form counts as a message box.
                                       If Not TypeOf open Is Form1 Then
                                           captions.Add(open.Text)
                                           open.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            ' Stopping in Finally keeps the timer from running on if the action throws.
            timer.Stop()
        End Try
        Return captions
    End Function

    ''' <summary>Clicks the first column's header, as a user does to sort by it.</summary>
    Private Sub ClickHeader(dgv As DataGridView)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The protected handler is reached by reflection; column 0 with row index -1 marks the
        ' header cell, and the call goes through the grid's own header-click handling.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", flags).Invoke(dgv, New Object() {New DataGridViewCellMouseEventArgs(0, -1, 0, 0, click)})
    End Sub

    Private Sub EditCell(form As Form1, row As Integer, column As Integer, text As String)
        Dim dgv As DataGridView = Grid(form)
        ' BeginEdit(True) opens the editor with its text selected. EndEdit commits the new text
        ' into the cell through the grid's normal edit path.
        dgv.CurrentCell = dgv.Rows(row).Cells(column)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
        dgv.EndEdit()
    End Sub

    <Fact>
    Public Sub Start_ClearsStatus()
        Dim form As New Form1()
        form.Show()
        Assert.True(form.Visible)
        Assert.Equal("", Status(form))
    End Sub

    <Fact>
    Public Sub LoadCsv_FillsGridAndStatus()
        Dim form As Form1 = Open("a,b,c" & NL & "1,2,3" & NL)
        Dim dgv As DataGridView = Grid(form)
        ' Columns are named by position, and the first line "a,b,c" is loaded as data rather than
        ' as headers. A count of 2 for two lines means no blank add-row is counted.
        Assert.Equal({"Column0", "Column1", "Column2"}, dgv.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name))
        Assert.Equal(2, dgv.RowCount)
        Assert.Equal("a", dgv.Rows(0).Cells(0).Value)
        Assert.Equal("3", dgv.Rows(1).Cells(2).Value)
        Dim name As String = Path.GetFileName(csvPath)
        Assert.Equal("CSV file loaded successfully: " & name, Status(form))
        ' The directory label shows the full path, joined with a backslash.
        Assert.Equal(Path.GetDirectoryName(csvPath) & "\" & name, Ctl(form, "lblDirectory").Text)
        Assert.True(Ctl(form, "SaveCSVButton").Enabled)
        Assert.Equal(100, DirectCast(Ctl(form, "ProgressBar1"), ProgressBar).Value)
    End Sub

    <Fact>
    Public Sub LoadCsv_EmptyFileShowsError()
        ' An empty file produces exactly one message box, captioned "Error".
        Dim captions As List(Of String) = Messages(Sub() Open(""))
        Assert.Equal({"Error"}, captions)
    End Sub

    <Fact>
    Public Sub SaveCsv_WritesSameTextWithoutBom()
        Dim text As String = "a,b,c" & NL & "1,2,3" & NL
        Dim form As Form1 = Open(text)
        ' The whole text round-trips unchanged, trailing line break included.
        Assert.Equal(text, Saved(form))
        Assert.StartsWith("CSV file saved successfully to: ", Status(form))
    End Sub

    <Fact>
    Public Sub SaveCsv_BeforeLoadShowsOneErrorOnly()
        Dim form As New Form1()
        form.Show()
        Assert.Equal({"Error"}, Messages(Sub() Click(form, "SaveCSVButton")))
    End Sub

    <Fact>
    Public Sub EditCell_IsWhatSaveWrites()
        Dim form As Form1 = Open("a,b,c" & NL & "1,2,3" & NL & "4" & NL)
        ' Edits cover a middle cell, a cell cleared to empty (saved as "a,b,") and a short line.
        EditCell(form, 1, 0, "x")
        EditCell(form, 0, 2, "")
        ' The grid's last row is the file's short last line, which gets the fields up to the edit.
        EditCell(form, Grid(form).RowCount - 1, 2, "y")
        Assert.Equal("a,b," & NL & "x,2,3" & NL & "4,,y" & NL, Saved(form))
    End Sub

    <Fact>
    Public Sub ModifyColumn_SetsEveryRowAndIgnoresOutOfRange()
        Dim form As Form1 = Open("a,b,c" & NL & "1,2,3" & NL)
        Ctl(form, "NewValueTextBox").Text = "z"
        ' Index 3 is one past the last of three columns, and -1 is below the first. Neither may
        ' change the file, nor open a box that would block the click.
        For Each index As String In {"3", "-1"}
            Ctl(form, "ColumnIndexTextBox").Text = index
            Click(form, "ModifyColumnButton")
            Assert.Equal("a,b,c" & NL & "1,2,3" & NL, Saved(form))
        Next
        Ctl(form, "ColumnIndexTextBox").Text = ""
        ' An empty index is reported with one error box instead of being ignored.
        Assert.Equal({"Error"}, Messages(Sub() Click(form, "ModifyColumnButton")))
        Ctl(form, "ColumnIndexTextBox").Text = "1"
        Click(form, "ModifyColumnButton")
        Assert.Equal("Column 1 modified for all rows.", Status(form))
        Assert.Equal("z", Grid(form).Rows(1).Cells(1).Value)
        ' The first line is data too, so it changes with the rest.
        Assert.Equal("a,z,c" & NL & "1,z,3" & NL, Saved(form))
    End Sub

    <Fact>
    Public Sub AddNewLine_AppendsEmptyRow()
        Dim blank As New Form1()
        blank.Show()
        Assert.Equal({"Error"}, Messages(Sub() Click(blank, "btnAddNewLine")))
        Dim form As Form1 = Open("a,b,c" & NL)
        Click(form, "btnAddNewLine")
        ' The appended row is a real row, not the add-row placeholder. Its three empty cells save
        ' as ",,".
        Assert.False(Grid(form).Rows(1).IsNewRow)
        Assert.Equal("", Convert.ToString(Grid(form).Rows(1).Cells(0).Value))
        Assert.Equal("a,b,c" & NL & ",," & NL, Saved(form))
    End Sub

    <Fact>
    Public Sub DuplicateLine_CopiesSelectedRowBelowIt()
        Dim form As Form1 = Open("a,b" & NL & "c,d" & NL)
        Dim dgv As DataGridView = Grid(form)
        dgv.ClearSelection()
        Click(form, "btnDuplicateLine")
        ' With nothing selected, the click leaves the file unchanged.
        Assert.Equal("a,b" & NL & "c,d" & NL, Saved(form))
        dgv.Rows(0).Selected = True
        Click(form, "btnDuplicateLine")
        Assert.Equal("a", dgv.Rows(1).Cells(0).Value)
        EditCell(form, 1, 0, "x")
        ' Editing the copy leaves row 0 as "a,b", so the copy holds its own values directly below
        ' the original.
        Assert.Equal("a,b" & NL & "x,b" & NL & "c,d" & NL, Saved(form))
    End Sub

    <Fact>
    Public Sub DeleteLine_RemovesSelectedRow()
        Dim form As Form1 = Open("a,b" & NL & "e,f" & NL & "c,d" & NL)
        Dim dgv As DataGridView = Grid(form)
        ClickHeader(dgv)
        dgv.ClearSelection()
        Click(form, "btnDeleteLine")
        ' The expectations here and below assume the loaded order a, e, c still holds after the
        ' header click.
        Assert.Equal("a,b" & NL & "e,f" & NL & "c,d" & NL, Saved(form))
        dgv.Rows(1).Selected = True
        Click(form, "btnDeleteLine")
        ' Removing the second row, "e,f", moves "c,d" up to index 1.
        Assert.Equal("c", dgv.Rows(1).Cells(0).Value)
        Assert.Equal("a,b" & NL & "c,d" & NL, Saved(form))
    End Sub

    <Fact>
    Public Sub Arrange_FitsEveryColumn()
        Dim form As Form1 = Open("a,b,c" & NL)
        Click(form, "Arranging")
        Assert.All(Grid(form).Columns.Cast(Of DataGridViewColumn)(), Sub(c) Assert.Equal(DataGridViewAutoSizeColumnMode.AllCells, c.AutoSizeMode))
        Assert.Equal("Column widths adjusted to fit content.", Status(form))
    End Sub

    <Fact>
    Public Sub Resize_KeepsMinimumSize()
        Dim form As New Form1()
        form.Show()
        form.Size = New Drawing.Size(800, 400)
        ' Asking for 800 by 400 must still leave the form at least 1294 wide and 700 high.
        Assert.True(form.Width >= 1294 AndAlso form.Height >= 700)
    End Sub
End Class
