<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.LoadCSVButton = New System.Windows.Forms.Button()
        Me.SaveCSVButton = New System.Windows.Forms.Button()
        Me.ModifyColumnButton = New System.Windows.Forms.Button()
        Me.dgvCSV = New System.Windows.Forms.DataGridView()
        Me.NewValueTextBox = New System.Windows.Forms.TextBox()
        Me.ColumnIndexTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblLoadingStatus = New System.Windows.Forms.Label()
        Me.TextDirC = New System.Windows.Forms.Label()
        Me.lblDirectory = New System.Windows.Forms.TextBox()
        Me.btnAddNewLine = New System.Windows.Forms.Button()
        Me.btnDuplicateLine = New System.Windows.Forms.Button()
        Me.btnDeleteLine = New System.Windows.Forms.Button()
        Me.Arranging = New System.Windows.Forms.Button()
        CType(Me.dgvCSV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LoadCSVButton
        '
        Me.LoadCSVButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadCSVButton.Location = New System.Drawing.Point(3, 4)
        Me.LoadCSVButton.Name = "LoadCSVButton"
        Me.LoadCSVButton.Size = New System.Drawing.Size(144, 34)
        Me.LoadCSVButton.TabIndex = 0
        Me.LoadCSVButton.Text = "Load CSV"
        Me.LoadCSVButton.UseVisualStyleBackColor = True
        '
        'SaveCSVButton
        '
        Me.SaveCSVButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveCSVButton.Location = New System.Drawing.Point(153, 4)
        Me.SaveCSVButton.Name = "SaveCSVButton"
        Me.SaveCSVButton.Size = New System.Drawing.Size(144, 34)
        Me.SaveCSVButton.TabIndex = 1
        Me.SaveCSVButton.Text = "Save CSV"
        Me.SaveCSVButton.UseVisualStyleBackColor = True
        '
        'ModifyColumnButton
        '
        Me.ModifyColumnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModifyColumnButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyColumnButton.Location = New System.Drawing.Point(780, 39)
        Me.ModifyColumnButton.Name = "ModifyColumnButton"
        Me.ModifyColumnButton.Size = New System.Drawing.Size(177, 29)
        Me.ModifyColumnButton.TabIndex = 2
        Me.ModifyColumnButton.Text = "Modify all Rows for Column"
        Me.ModifyColumnButton.UseVisualStyleBackColor = True
        '
        'dgvCSV
        '
        Me.dgvCSV.AllowUserToAddRows = False
        Me.dgvCSV.AllowUserToDeleteRows = False
        Me.dgvCSV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCSV.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvCSV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCSV.GridColor = System.Drawing.SystemColors.Control
        Me.dgvCSV.Location = New System.Drawing.Point(3, 67)
        Me.dgvCSV.Name = "dgvCSV"
        Me.dgvCSV.Size = New System.Drawing.Size(1272, 593)
        Me.dgvCSV.TabIndex = 3
        '
        'NewValueTextBox
        '
        Me.NewValueTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NewValueTextBox.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewValueTextBox.Location = New System.Drawing.Point(1034, 39)
        Me.NewValueTextBox.Name = "NewValueTextBox"
        Me.NewValueTextBox.Size = New System.Drawing.Size(71, 26)
        Me.NewValueTextBox.TabIndex = 5
        Me.NewValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnIndexTextBox
        '
        Me.ColumnIndexTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnIndexTextBox.Location = New System.Drawing.Point(1169, 45)
        Me.ColumnIndexTextBox.Name = "ColumnIndexTextBox"
        Me.ColumnIndexTextBox.Size = New System.Drawing.Size(100, 20)
        Me.ColumnIndexTextBox.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1111, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Column :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(963, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "New Value :"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(780, 2)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.RightToLeftLayout = True
        Me.ProgressBar1.Size = New System.Drawing.Size(495, 14)
        Me.ProgressBar1.TabIndex = 9
        '
        'lblLoadingStatus
        '
        Me.lblLoadingStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoadingStatus.AutoSize = True
        Me.lblLoadingStatus.Location = New System.Drawing.Point(777, 21)
        Me.lblLoadingStatus.Name = "lblLoadingStatus"
        Me.lblLoadingStatus.Size = New System.Drawing.Size(25, 13)
        Me.lblLoadingStatus.TabIndex = 10
        Me.lblLoadingStatus.Text = "000"
        '
        'TextDirC
        '
        Me.TextDirC.AutoSize = True
        Me.TextDirC.Location = New System.Drawing.Point(9, 47)
        Me.TextDirC.Name = "TextDirC"
        Me.TextDirC.Size = New System.Drawing.Size(55, 13)
        Me.TextDirC.TabIndex = 11
        Me.TextDirC.Text = "Directory: "
        '
        'lblDirectory
        '
        Me.lblDirectory.Location = New System.Drawing.Point(70, 44)
        Me.lblDirectory.Name = "lblDirectory"
        Me.lblDirectory.ReadOnly = True
        Me.lblDirectory.Size = New System.Drawing.Size(489, 20)
        Me.lblDirectory.TabIndex = 12
        '
        'btnAddNewLine
        '
        Me.btnAddNewLine.Location = New System.Drawing.Point(303, 10)
        Me.btnAddNewLine.Name = "btnAddNewLine"
        Me.btnAddNewLine.Size = New System.Drawing.Size(133, 23)
        Me.btnAddNewLine.TabIndex = 13
        Me.btnAddNewLine.Text = "Add New Line"
        Me.btnAddNewLine.UseVisualStyleBackColor = True
        '
        'btnDuplicateLine
        '
        Me.btnDuplicateLine.Location = New System.Drawing.Point(442, 10)
        Me.btnDuplicateLine.Name = "btnDuplicateLine"
        Me.btnDuplicateLine.Size = New System.Drawing.Size(166, 23)
        Me.btnDuplicateLine.TabIndex = 14
        Me.btnDuplicateLine.Text = "Duplicate Selected Line"
        Me.btnDuplicateLine.UseVisualStyleBackColor = True
        '
        'btnDeleteLine
        '
        Me.btnDeleteLine.Location = New System.Drawing.Point(614, 10)
        Me.btnDeleteLine.Name = "btnDeleteLine"
        Me.btnDeleteLine.Size = New System.Drawing.Size(157, 23)
        Me.btnDeleteLine.TabIndex = 15
        Me.btnDeleteLine.Text = "Delete Selected Line"
        Me.btnDeleteLine.UseVisualStyleBackColor = True
        '
        'Arranging
        '
        Me.Arranging.Location = New System.Drawing.Point(614, 42)
        Me.Arranging.Name = "Arranging"
        Me.Arranging.Size = New System.Drawing.Size(157, 23)
        Me.Arranging.TabIndex = 16
        Me.Arranging.Text = "Arrange"
        Me.Arranging.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1278, 661)
        Me.Controls.Add(Me.Arranging)
        Me.Controls.Add(Me.btnDeleteLine)
        Me.Controls.Add(Me.btnDuplicateLine)
        Me.Controls.Add(Me.btnAddNewLine)
        Me.Controls.Add(Me.lblDirectory)
        Me.Controls.Add(Me.TextDirC)
        Me.Controls.Add(Me.lblLoadingStatus)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ColumnIndexTextBox)
        Me.Controls.Add(Me.NewValueTextBox)
        Me.Controls.Add(Me.dgvCSV)
        Me.Controls.Add(Me.ModifyColumnButton)
        Me.Controls.Add(Me.SaveCSVButton)
        Me.Controls.Add(Me.LoadCSVButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simple CSV Editor - by IxvoVia"
        CType(Me.dgvCSV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LoadCSVButton As Button
    Friend WithEvents SaveCSVButton As Button
    Friend WithEvents ModifyColumnButton As Button
    Friend WithEvents dgvCSV As DataGridView
    Friend WithEvents NewValueTextBox As TextBox
    Friend WithEvents ColumnIndexTextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lblLoadingStatus As Label
    Friend WithEvents TextDirC As Label
    Friend WithEvents lblDirectory As TextBox
    Friend WithEvents btnAddNewLine As Button
    Friend WithEvents btnDuplicateLine As Button
    Friend WithEvents btnDeleteLine As Button
    Friend WithEvents Arranging As Button
End Class
