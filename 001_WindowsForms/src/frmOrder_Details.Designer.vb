<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrder_Details
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TS = New System.Windows.Forms.ToolStrip
        Me.Head = New System.Windows.Forms.ToolStripLabel
        Me.bAdd = New System.Windows.Forms.ToolStripButton
        Me.sp1 = New System.Windows.Forms.ToolStripSeparator
        Me.bEdit = New System.Windows.Forms.ToolStripButton
        Me.sp2 = New System.Windows.Forms.ToolStripSeparator
        Me.bDelete = New System.Windows.Forms.ToolStripButton
        Me.sp3 = New System.Windows.Forms.ToolStripSeparator
        Me.bCancel = New System.Windows.Forms.ToolStripButton
        Me.sp4 = New System.Windows.Forms.ToolStripSeparator
        Me.bRefresh = New System.Windows.Forms.ToolStripButton
        Me.sp5 = New System.Windows.Forms.ToolStripSeparator
        Me.bExport = New System.Windows.Forms.ToolStripDropDownButton
        Me.bPDF = New System.Windows.Forms.ToolStripMenuItem
        Me.bWord = New System.Windows.Forms.ToolStripMenuItem
        Me.bExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.SS = New System.Windows.Forms.StatusStrip
        Me.SSLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.TC = New System.Windows.Forms.TabControl
        Me.TPGrid = New System.Windows.Forms.TabPage
        Me.gridCode = New System.Windows.Forms.DataGridView
        Me.TPForm = New System.Windows.Forms.TabPage
        Me.Pnl = New System.Windows.Forms.Panel
        Me.TLPBut = New System.Windows.Forms.TableLayoutPanel
        Me.butApply = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.TLP = New System.Windows.Forms.TableLayoutPanel
        Me.lblID = New System.Windows.Forms.Label
        Me.nudID = New System.Windows.Forms.NumericUpDown
        Me.lblProductID = New System.Windows.Forms.Label
        Me.cbProductID = New System.Windows.Forms.ComboBox
        Me.lblQuantity = New System.Windows.Forms.Label
        Me.nudQuantity = New System.Windows.Forms.NumericUpDown
        Me.lblOrderID = New System.Windows.Forms.Label
        Me.nudOrderID = New System.Windows.Forms.NumericUpDown
        Me.lblUnitPrice = New System.Windows.Forms.Label
        Me.nudUnitPrice = New System.Windows.Forms.NumericUpDown
        Me.lblDiscount = New System.Windows.Forms.Label
        Me.nudDiscount = New System.Windows.Forms.NumericUpDown
        Me.TS.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.TC.SuspendLayout()
        Me.TPGrid.SuspendLayout()
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPForm.SuspendLayout()
        Me.Pnl.SuspendLayout()
        Me.TLPBut.SuspendLayout()
        Me.TLP.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUnitPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Head, Me.bAdd, Me.sp1, Me.bEdit, Me.sp2, Me.bDelete, Me.sp3, Me.bCancel, Me.sp4, Me.bRefresh, Me.sp5, Me.bExport})
        Me.TS.Location = New System.Drawing.Point(0, 0)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(886, 25)
        Me.TS.TabIndex = 1
        '
        'Head
        '
        Me.Head.Name = "Head"
        Me.Head.Size = New System.Drawing.Size(0, 22)
        '
        'bAdd
        '
        Me.bAdd.Image = Global.WindowsForms.My.Resources.Resources.add
        Me.bAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(53, 22)
        Me.bAdd.Text = "Add"
        '
        'sp1
        '
        Me.sp1.Name = "sp1"
        Me.sp1.Size = New System.Drawing.Size(6, 25)
        '
        'bEdit
        '
        Me.bEdit.Image = Global.WindowsForms.My.Resources.Resources.edit
        Me.bEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(53, 22)
        Me.bEdit.Text = "Edit"
        '
        'sp2
        '
        Me.sp2.Name = "sp2"
        Me.sp2.Size = New System.Drawing.Size(6, 25)
        '
        'bDelete
        '
        Me.bDelete.Image = Global.WindowsForms.My.Resources.Resources.delete
        Me.bDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bDelete.Name = "bDelete"
        Me.bDelete.Size = New System.Drawing.Size(70, 22)
        Me.bDelete.Text = "Delete"
        '
        'sp3
        '
        Me.sp3.Name = "sp3"
        Me.sp3.Size = New System.Drawing.Size(6, 25)
        '
        'bCancel
        '
        Me.bCancel.Image = Global.WindowsForms.My.Resources.Resources.cancel
        Me.bCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(72, 22)
        Me.bCancel.Text = "Cancel"
        '
        'sp4
        '
        Me.sp4.Name = "sp4"
        Me.sp4.Size = New System.Drawing.Size(6, 25)
        '
        'bRefresh
        '
        Me.bRefresh.Image = Global.WindowsForms.My.Resources.Resources.refresh
        Me.bRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(77, 22)
        Me.bRefresh.Text = "Refresh"
        '
        'sp5
        '
        Me.sp5.Name = "sp5"
        Me.sp5.Size = New System.Drawing.Size(6, 25)
        '
        'bExport
        '
        Me.bExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bPDF, Me.bWord, Me.bExcel})
        Me.bExport.Image = Global.WindowsForms.My.Resources.Resources.export
        Me.bExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bExport.Name = "bExport"
        Me.bExport.Size = New System.Drawing.Size(79, 22)
        Me.bExport.Text = "Export"
        '
        'bPDF
        '
        Me.bPDF.Image = Global.WindowsForms.My.Resources.Resources.pdf
        Me.bPDF.Name = "bPDF"
        Me.bPDF.Size = New System.Drawing.Size(110, 22)
        Me.bPDF.Text = "PDF"
        '
        'bWord
        '
        Me.bWord.Image = Global.WindowsForms.My.Resources.Resources.word
        Me.bWord.Name = "bWord"
        Me.bWord.Size = New System.Drawing.Size(110, 22)
        Me.bWord.Text = "Word"
        '
        'bExcel
        '
        Me.bExcel.Image = Global.WindowsForms.My.Resources.Resources.excel
        Me.bExcel.Name = "bExcel"
        Me.bExcel.Size = New System.Drawing.Size(110, 22)
        Me.bExcel.Text = "Excel"
        '
        'SS
        '
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SSLabel})
        Me.SS.Location = New System.Drawing.Point(0, 188)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(855, 22)
        Me.SS.TabIndex = 2
        '
        'SSLabel
        '
        Me.SSLabel.Name = "SSLabel"
        Me.SSLabel.Size = New System.Drawing.Size(840, 17)
        Me.SSLabel.Spring = True
        Me.SSLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TC
        '
        Me.TC.Controls.Add(Me.TPGrid)
        Me.TC.Controls.Add(Me.TPForm)
        Me.TC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TC.ItemSize = New System.Drawing.Size(102, 21)
        Me.TC.Location = New System.Drawing.Point(0, 25)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(886, 205)
        Me.TC.TabIndex = 2
        '
        'TPGrid
        '
        Me.TPGrid.Controls.Add(Me.gridCode)
        Me.TPGrid.Location = New System.Drawing.Point(4, 25)
        Me.TPGrid.Name = "TPGrid"
        Me.TPGrid.Padding = New System.Windows.Forms.Padding(3)
        Me.TPGrid.Size = New System.Drawing.Size(878, 176)
        Me.TPGrid.TabIndex = 0
        Me.TPGrid.UseVisualStyleBackColor = True
        '
        'gridCode
        '
        Me.gridCode.AllowUserToAddRows = False
        Me.gridCode.AllowUserToDeleteRows = False
        Me.gridCode.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridCode.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gridCode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCode.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.gridCode.Location = New System.Drawing.Point(3, 3)
        Me.gridCode.MultiSelect = False
        Me.gridCode.Name = "gridCode"
        Me.gridCode.ReadOnly = True
        Me.gridCode.RowTemplate.ReadOnly = True
        Me.gridCode.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridCode.Size = New System.Drawing.Size(872, 170)
        Me.gridCode.TabIndex = 1
        '
        'TPForm
        '
        Me.TPForm.Controls.Add(Me.Pnl)
        Me.TPForm.Location = New System.Drawing.Point(4, 25)
        Me.TPForm.Name = "TPForm"
        Me.TPForm.Padding = New System.Windows.Forms.Padding(3)
        Me.TPForm.Size = New System.Drawing.Size(878, 176)
        Me.TPForm.TabIndex = 1
        Me.TPForm.UseVisualStyleBackColor = True
        '
        'Pnl
        '
        Me.Pnl.AutoScroll = True
        Me.Pnl.Controls.Add(Me.TLPBut)
        Me.Pnl.Controls.Add(Me.SS)
        Me.Pnl.Controls.Add(Me.TLP)
        Me.Pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl.Location = New System.Drawing.Point(3, 3)
        Me.Pnl.Name = "Pnl"
        Me.Pnl.Size = New System.Drawing.Size(872, 170)
        Me.Pnl.TabIndex = 0
        '
        'TLPBut
        '
        Me.TLPBut.ColumnCount = 5
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBut.Controls.Add(Me.butApply, 1, 1)
        Me.TLPBut.Controls.Add(Me.butCancel, 3, 1)
        Me.TLPBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLPBut.Location = New System.Drawing.Point(0, 97)
        Me.TLPBut.Name = "TLPBut"
        Me.TLPBut.RowCount = 3
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.Size = New System.Drawing.Size(855, 91)
        Me.TLPBut.TabIndex = 7
        '
        'butApply
        '
        Me.butApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butApply.Location = New System.Drawing.Point(320, 33)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(94, 24)
        Me.butApply.TabIndex = 7
        Me.butApply.Text = "Apply"
        '
        'butCancel
        '
        Me.butCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butCancel.Location = New System.Drawing.Point(440, 33)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(94, 24)
        Me.butCancel.TabIndex = 8
        Me.butCancel.Text = "Cancel"
        '
        'TLP
        '
        Me.TLP.ColumnCount = 7
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TLP.Controls.Add(Me.lblID, 1, 1)
        Me.TLP.Controls.Add(Me.nudID, 2, 1)
        Me.TLP.Controls.Add(Me.lblProductID, 1, 3)
        Me.TLP.Controls.Add(Me.cbProductID, 2, 3)
        Me.TLP.Controls.Add(Me.lblQuantity, 1, 5)
        Me.TLP.Controls.Add(Me.nudQuantity, 2, 5)
        Me.TLP.Controls.Add(Me.lblOrderID, 4, 1)
        Me.TLP.Controls.Add(Me.nudOrderID, 5, 1)
        Me.TLP.Controls.Add(Me.lblUnitPrice, 4, 3)
        Me.TLP.Controls.Add(Me.nudUnitPrice, 5, 3)
        Me.TLP.Controls.Add(Me.lblDiscount, 4, 5)
        Me.TLP.Controls.Add(Me.nudDiscount, 5, 5)
        Me.TLP.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP.Location = New System.Drawing.Point(0, 0)
        Me.TLP.Name = "TLP"
        Me.TLP.RowCount = 7
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.Size = New System.Drawing.Size(855, 97)
        Me.TLP.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblID.Image = Global.WindowsForms.My.Resources.Resources.key
        Me.lblID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblID.Location = New System.Drawing.Point(137, 5)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(83, 24)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "I D"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudID
        '
        Me.nudID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudID.Enabled = False
        Me.nudID.Location = New System.Drawing.Point(226, 8)
        Me.nudID.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.Size = New System.Drawing.Size(194, 23)
        Me.nudID.TabIndex = 0
        Me.nudID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudID.ThousandsSeparator = True
        '
        'lblProductID
        '
        Me.lblProductID.AutoSize = True
        Me.lblProductID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProductID.Location = New System.Drawing.Point(137, 34)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(83, 24)
        Me.lblProductID.TabIndex = 1
        Me.lblProductID.Text = "Product I D"
        Me.lblProductID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cbProductID
        '
        Me.cbProductID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbProductID.FormattingEnabled = True
        Me.cbProductID.Location = New System.Drawing.Point(226, 37)
        Me.cbProductID.Name = "cbProductID"
        Me.cbProductID.Size = New System.Drawing.Size(194, 24)
        Me.cbProductID.TabIndex = 2
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQuantity.Location = New System.Drawing.Point(137, 63)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(83, 24)
        Me.lblQuantity.TabIndex = 3
        Me.lblQuantity.Text = "Quantity"
        Me.lblQuantity.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudQuantity
        '
        Me.nudQuantity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudQuantity.Location = New System.Drawing.Point(226, 66)
        Me.nudQuantity.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudQuantity.Name = "nudQuantity"
        Me.nudQuantity.Size = New System.Drawing.Size(194, 23)
        Me.nudQuantity.TabIndex = 4
        Me.nudQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudQuantity.ThousandsSeparator = True
        '
        'lblOrderID
        '
        Me.lblOrderID.AutoSize = True
        Me.lblOrderID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrderID.Location = New System.Drawing.Point(446, 5)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.Size = New System.Drawing.Size(71, 24)
        Me.lblOrderID.TabIndex = 5
        Me.lblOrderID.Text = "Order I D"
        Me.lblOrderID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudOrderID
        '
        Me.nudOrderID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudOrderID.Location = New System.Drawing.Point(523, 8)
        Me.nudOrderID.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudOrderID.Name = "nudOrderID"
        Me.nudOrderID.Size = New System.Drawing.Size(194, 23)
        Me.nudOrderID.TabIndex = 1
        Me.nudOrderID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOrderID.ThousandsSeparator = True
        '
        'lblUnitPrice
        '
        Me.lblUnitPrice.AutoSize = True
        Me.lblUnitPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnitPrice.Location = New System.Drawing.Point(446, 34)
        Me.lblUnitPrice.Name = "lblUnitPrice"
        Me.lblUnitPrice.Size = New System.Drawing.Size(71, 24)
        Me.lblUnitPrice.TabIndex = 6
        Me.lblUnitPrice.Text = "Unit Price"
        Me.lblUnitPrice.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudUnitPrice
        '
        Me.nudUnitPrice.DecimalPlaces = 4
        Me.nudUnitPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudUnitPrice.Location = New System.Drawing.Point(523, 37)
        Me.nudUnitPrice.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudUnitPrice.Name = "nudUnitPrice"
        Me.nudUnitPrice.Size = New System.Drawing.Size(194, 23)
        Me.nudUnitPrice.TabIndex = 3
        Me.nudUnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudUnitPrice.ThousandsSeparator = True
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscount.Location = New System.Drawing.Point(446, 63)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(71, 24)
        Me.lblDiscount.TabIndex = 7
        Me.lblDiscount.Text = "Discount"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudDiscount
        '
        Me.nudDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudDiscount.Location = New System.Drawing.Point(523, 66)
        Me.nudDiscount.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudDiscount.Name = "nudDiscount"
        Me.nudDiscount.Size = New System.Drawing.Size(194, 23)
        Me.nudDiscount.TabIndex = 5
        Me.nudDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDiscount.ThousandsSeparator = True
        '
        'frmOrder_Details
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.TS)
        Me.Name = "frmOrder_Details"
        Me.Size = New System.Drawing.Size(886, 230)
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.TC.ResumeLayout(False)
        Me.TPGrid.ResumeLayout(False)
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPForm.ResumeLayout(False)
        Me.Pnl.ResumeLayout(False)
        Me.Pnl.PerformLayout()
        Me.TLPBut.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.TLP.PerformLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUnitPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS As System.Windows.Forms.ToolStrip
    Friend WithEvents SS As System.Windows.Forms.StatusStrip
    Friend WithEvents SSLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Head As System.Windows.Forms.ToolStripLabel
    Friend WithEvents bAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents TPGrid As System.Windows.Forms.TabPage
    Friend WithEvents gridCode As System.Windows.Forms.DataGridView
    Friend WithEvents TPForm As System.Windows.Forms.TabPage
    Friend WithEvents Pnl As System.Windows.Forms.Panel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents lblUnitPrice As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOrderID As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbProductID As System.Windows.Forms.ComboBox
    Friend WithEvents nudUnitPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQuantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butApply As System.Windows.Forms.Button
    Friend WithEvents TLPBut As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sp5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bExport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents bWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bPDF As System.Windows.Forms.ToolStripMenuItem


End Class
