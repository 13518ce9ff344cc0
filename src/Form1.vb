Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' Each row in this list sits at the same index as its row in dgvCSV. Every add, insert and
    ''' delete below changes both at the same position, and CellEndEdit writes back by grid row
    ''' index.
    ''' </summary>
    Private csvData As New List(Of List(Of String))()
    Private csvFilePath As String = ""
    Private backgroundWorker As New BackgroundWorker()


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        backgroundWorker.WorkerReportsProgress = True
        backgroundWorker.WorkerSupportsCancellation = True
        AddHandler backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork
        AddHandler backgroundWorker.ProgressChanged, AddressOf BackgroundWorker_ProgressChanged
        AddHandler backgroundWorker.RunWorkerCompleted, AddressOf BackgroundWorker_RunWorkerCompleted
        lblLoadingStatus.Text = ""
    End Sub


    Private Sub LoadCSVButton_Click(sender As Object, e As EventArgs) Handles LoadCSVButton.Click
        Dim openDialog As New OpenFileDialog()
        openDialog.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        If openDialog.ShowDialog() = DialogResult.OK Then
            Try
                ' The path is stored before loading, so it is set after any chosen file, whether
                ' or not the load succeeded.
                csvFilePath = openDialog.FileName
                LoadCSVData(csvFilePath)
            Catch ex As Exception
                HandleError("Error loading CSV file: " & ex.Message)
            End Try
        End If
    End Sub


    Private Sub BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        ' Load the CSV data in the background worker
        Dim filePath As String = DirectCast(e.Argument, String)
        LoadCSVData(filePath)
    End Sub

    Private Sub BackgroundWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        ' Update the progress bar to reflect loading progress
        ProgressBar1.Invoke(Sub()
                                ProgressBar1.Value = e.ProgressPercentage

                            End Sub)
    End Sub

    Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Hide the progress bar when the loading is complete
        ProgressBar1.Visible = False
    End Sub

    Private Sub LoadCSVData(filePath As String)
        ' Clear existing rows and data
        dgvCSV.Rows.Clear()
        dgvCSV.Columns.Clear()
        csvData.Clear()
        Try
            Using reader As New StreamReader(filePath, System.Text.Encoding.UTF8)
                ' Get the total number of lines in the CSV file
                Dim totalLines As Integer = File.ReadAllLines(filePath).Length

                ' Read the CSV data
                Dim lineNumber As Integer = 0
                While Not reader.EndOfStream
                    ' Read the next line of the CSV file
                    Dim line As String = reader.ReadLine()

                    ' Split the line into a list of values
                    Dim values As String() = line.Split(","c)
                    ' Every comma splits a field, including commas inside quotes. Quotes stay in
                    ' the text. Saving joins with plain commas, so the same text goes back out.
                    csvData.Add(values.ToList())

                    ' Update the line counter
                    lineNumber += 1

                    ' Update the progress bar value
                    backgroundWorker.ReportProgress(CInt((lineNumber / totalLines) * 100))

                End While
            End Using

            ' Add columns based on the first row of the CSV data
            Dim numColumns As Integer = csvData(0).Count
            ' The column count comes from the first row only. An empty file has no row 0, so the
            ' load ends in the Catch below with an error message.
            For i As Integer = 0 To numColumns - 1
                Dim columnName As String = "Column" & i.ToString()
                dgvCSV.Columns.Add(columnName, columnName)
                ' Sorting would reorder the grid rows only, and rows are matched to csvData by index.
                dgvCSV.Columns(columnName).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Populate the data grid view with the CSV data
            For Each row As List(Of String) In csvData
                dgvCSV.Rows.Add(row.ToArray())
            Next

            Dim fileName As String = System.IO.Path.GetFileName(filePath)

            ' Display a message indicating that the CSV file has been loaded
            lblLoadingStatus.Text = "CSV file loaded successfully: " & fileName
            lblDirectory.Text = System.IO.Path.GetDirectoryName(filePath) & "\" & fileName

            ' Enable the "Save CSV" button
            SaveCSVButton.Enabled = True

        Catch ex As Exception
            HandleError("Error loading CSV file: " & ex.Message)
        End Try
    End Sub


    Private Sub SaveCSVButton_Click(sender As Object, e As EventArgs) Handles SaveCSVButton.Click
        If csvFilePath = "" Then
            MessageBox.Show("Please load a CSV file first.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Try
            ' False overwrites the file instead of appending. UTF8Encoding(False) writes no byte
            ' order mark.
            Using writer As New StreamWriter(csvFilePath, False, New UTF8Encoding(False))
                ' Write the CSV data to the file without quotes
                For Each row As List(Of String) In csvData
                    writer.WriteLine(String.Join(",", row))
                Next
            End Using

            ' Display a message indicating that the CSV file has been saved
            lblLoadingStatus.Text = "CSV file saved successfully to: " & csvFilePath
        Catch ex As Exception
            HandleError("Error saving CSV file: " & ex.Message)
        End Try
    End Sub


    Private Sub ModifyColumnButton_Click(sender As Object, e As EventArgs) Handles ModifyColumnButton.Click
        ' CInt rounds a decimal entry to even, for example "2.5" becomes 2.
        Dim columnIndex As Integer
        Try
            columnIndex = CInt(ColumnIndexTextBox.Text)
        Catch ex As Exception
            HandleError("Error modifying column: " & ex.Message)
            Return
        End Try
        Dim newValue As String = NewValueTextBox.Text

        ' Modify the column value for all rows
        For Each row As List(Of String) In csvData
            ' Rows too short for the index, and negative indexes, are left unchanged without any
            ' message.
            If columnIndex >= 0 AndAlso columnIndex < row.Count Then
                row(columnIndex) = newValue
            End If
        Next

        ' Update the data grid view to reflect the modified values
        dgvCSV.Rows.Clear()
        ' The grid is rebuilt from csvData, so it shows exactly what will be saved.
        For Each row As List(Of String) In csvData
            dgvCSV.Rows.Add(row.ToArray())
        Next

        ' Display a message indicating that the column has been modified for all rows
        lblLoadingStatus.Text = "Column " & columnIndex & " modified for all rows."
    End Sub

    Private Sub dgvCSV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCSV.CellEndEdit
        ' Handle cell edit event (editing CSV data directly)
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex

        If rowIndex >= 0 AndAlso rowIndex < dgvCSV.RowCount AndAlso colIndex >= 0 AndAlso colIndex < dgvCSV.ColumnCount Then
            ' Convert.ToString turns an emptied cell (Nothing) into "".
            Dim newValue As String = Convert.ToString(dgvCSV.Rows(rowIndex).Cells(colIndex).Value)
            ' A line read with fewer fields than the first gets empty fields up to the edited one.
            If colIndex >= csvData(rowIndex).Count Then
                csvData(rowIndex).AddRange(New String(colIndex - csvData(rowIndex).Count) {})
            End If
            csvData(rowIndex)(colIndex) = newValue

            ' Display a message indicating that the cell has been edited
            lblLoadingStatus.Text = "Cell edited: Row " & rowIndex & ", Column " & colIndex
        End If
    End Sub

    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Enforce minimum width and height
        If Me.Width < 1294 Then
            ' Setting the size raises SizeChanged again. The second time the check passes, so
            ' there is no loop.
            Me.Width = 1294
        End If

        If Me.Height < 700 Then
            Me.Height = 700
        End If
    End Sub

    Private Sub HandleError(errorMessage As String)
        ' Display the error message in a MessageBox
        MessageBox.Show(errorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Both arrays hold ColumnCount Nothing values. String.Join writes Nothing as empty, so with 3
    ''' columns the new line saves as ",,".
    ''' </summary>
    Private Sub btnAddNewLine_Click(sender As Object, e As EventArgs) Handles btnAddNewLine.Click
        If dgvCSV.ColumnCount = 0 Then
            HandleError("Please load a CSV file first.")
            Return
        End If

        ' Add a new line to the DataGridView
        dgvCSV.Rows.Add(New String(dgvCSV.ColumnCount - 1) {})

        ' Add a new empty row to the csvData List
        csvData.Add(New List(Of String)(New String(dgvCSV.ColumnCount - 1) {}))

        lblLoadingStatus.Text = "Added a new line."
    End Sub

    Private Sub btnDuplicateLine_Click(sender As Object, e As EventArgs) Handles btnDuplicateLine.Click
        If dgvCSV.SelectedRows.Count > 0 Then
            Dim selectedRowIndex As Integer = dgvCSV.SelectedRows(0).Index

            ' Duplicate the selected row
            Dim duplicatedRow As New List(Of String)(csvData(selectedRowIndex))

            ' Insert the duplicated row below the selected row in the DataGridView
            csvData.Insert(selectedRowIndex + 1, duplicatedRow)
            ' The duplicate is a separate list, so editing either row leaves the other unchanged.
            ' Only the first selected row is copied.
            dgvCSV.Rows.Insert(selectedRowIndex + 1, duplicatedRow.ToArray())

            lblLoadingStatus.Text = "Duplicated a line and added a new one."
        End If
    End Sub

    Private Sub btnDeleteLine_Click(sender As Object, e As EventArgs) Handles btnDeleteLine.Click
        If dgvCSV.SelectedRows.Count > 0 Then
            Dim selectedRowIndex As Integer = dgvCSV.SelectedRows(0).Index

            ' Delete the selected row from the DataGridView and csvData List
            dgvCSV.Rows.RemoveAt(selectedRowIndex)
            ' This uses the same index as the grid removal so that csvData stays aligned.
            csvData.RemoveAt(selectedRowIndex)

            lblLoadingStatus.Text = "Deleted the selected line."
        End If
    End Sub

    Private Sub Arranging_Click(sender As Object, e As EventArgs) Handles Arranging.Click
        ' Adjust the column widths to fit the column names and content
        For Each column As DataGridViewColumn In dgvCSV.Columns
            ' AllCells keeps re-fitting widths as content changes, and the user cannot drag these
            ' columns to resize them.
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next

        ' Display a message indicating that the column widths have been adjusted
        lblLoadingStatus.Text = "Column widths adjusted to fit content."
    End Sub

End Class
