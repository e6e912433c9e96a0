<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOrders
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrders))
        Me.TS = New System.Windows.Forms.ToolStrip()
        Me.Head = New System.Windows.Forms.ToolStripLabel()
        Me.bAdd = New System.Windows.Forms.ToolStripButton()
        Me.sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bEdit = New System.Windows.Forms.ToolStripButton()
        Me.sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bDelete = New System.Windows.Forms.ToolStripButton()
        Me.sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.bCancel = New System.Windows.Forms.ToolStripButton()
        Me.sp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.bRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sp5 = New System.Windows.Forms.ToolStripSeparator()
        Me.bExport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.bPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.bWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.bExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.SS = New System.Windows.Forms.StatusStrip()
        Me.SSLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TC = New System.Windows.Forms.TabControl()
        Me.TPGrid = New System.Windows.Forms.TabPage()
        Me.gridCode = New System.Windows.Forms.DataGridView()
        Me.TPForm = New System.Windows.Forms.TabPage()
        Me.Pnl = New System.Windows.Forms.Panel()
        Me.PnlDetail = New System.Windows.Forms.Panel()
        Me.TLPBut = New System.Windows.Forms.TableLayoutPanel()
        Me.butApply = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOrderID = New System.Windows.Forms.Label()
        Me.nudOrderID = New System.Windows.Forms.NumericUpDown()
        Me.lblEmployeeID = New System.Windows.Forms.Label()
        Me.cbEmployeeID = New System.Windows.Forms.ComboBox()
        Me.lblRequiredDate = New System.Windows.Forms.Label()
        Me.dtpRequiredDate = New System.Windows.Forms.DateTimePicker()
        Me.lblShipVia = New System.Windows.Forms.Label()
        Me.cbShipVia = New System.Windows.Forms.ComboBox()
        Me.lblShipName = New System.Windows.Forms.Label()
        Me.tbShipName = New System.Windows.Forms.TextBox()
        Me.lblShipCity = New System.Windows.Forms.Label()
        Me.tbShipCity = New System.Windows.Forms.TextBox()
        Me.lblShipPostalCode = New System.Windows.Forms.Label()
        Me.tbShipPostalCode = New System.Windows.Forms.TextBox()
        Me.lblCustomerID = New System.Windows.Forms.Label()
        Me.cbCustomerID = New System.Windows.Forms.ComboBox()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.dtpOrderDate = New System.Windows.Forms.DateTimePicker()
        Me.lblShippedDate = New System.Windows.Forms.Label()
        Me.dtpShippedDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFreight = New System.Windows.Forms.Label()
        Me.nudFreight = New System.Windows.Forms.NumericUpDown()
        Me.lblShipAddress = New System.Windows.Forms.Label()
        Me.tbShipAddress = New System.Windows.Forms.TextBox()
        Me.lblShipRegion = New System.Windows.Forms.Label()
        Me.tbShipRegion = New System.Windows.Forms.TextBox()
        Me.lblShipCountry = New System.Windows.Forms.Label()
        Me.tbShipCountry = New System.Windows.Forms.TextBox()
        Me.TS.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.TC.SuspendLayout()
        Me.TPGrid.SuspendLayout()
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPForm.SuspendLayout()
        Me.Pnl.SuspendLayout()
        Me.TLPBut.SuspendLayout()
        Me.TLP.SuspendLayout()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Head, Me.bAdd, Me.sp1, Me.bEdit, Me.sp2, Me.bDelete, Me.sp3, Me.bCancel, Me.sp4, Me.bRefresh, Me.sp5, Me.bExport})
        Me.TS.Location = New System.Drawing.Point(0, 0)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(900, 25)
        Me.TS.TabIndex = 1
        '
        'Head
        '
        Me.Head.Name = "Head"
        Me.Head.Size = New System.Drawing.Size(0, 22)
        '
        'bAdd
        '
        Me.bAdd.Image = My.Resources.Resources.add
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
        Me.bEdit.Image = My.Resources.Resources.edit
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
        Me.bDelete.Image = My.Resources.Resources.delete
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
        Me.bCancel.Image = My.Resources.Resources.cancel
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
        Me.bRefresh.Image = My.Resources.Resources.refresh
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
        Me.bExport.Image = My.Resources.Resources.export
        Me.bExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bExport.Name = "bExport"
        Me.bExport.Size = New System.Drawing.Size(79, 22)
        Me.bExport.Text = "Export"
        '
        'bPDF
        '
        Me.bPDF.Image = My.Resources.Resources.pdf
        Me.bPDF.Name = "bPDF"
        Me.bPDF.Size = New System.Drawing.Size(110, 22)
        Me.bPDF.Text = "PDF"
        '
        'bWord
        '
        Me.bWord.Image = My.Resources.Resources.word
        Me.bWord.Name = "bWord"
        Me.bWord.Size = New System.Drawing.Size(110, 22)
        Me.bWord.Text = "Word"
        '
        'bExcel
        '
        Me.bExcel.Image = My.Resources.Resources.excel
        Me.bExcel.Name = "bExcel"
        Me.bExcel.Size = New System.Drawing.Size(110, 22)
        Me.bExcel.Text = "Excel"
        '
        'SS
        '
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SSLabel})
        Me.SS.Location = New System.Drawing.Point(0, 531)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(886, 22)
        Me.SS.TabIndex = 2
        '
        'SSLabel
        '
        Me.SSLabel.Name = "SSLabel"
        Me.SSLabel.Size = New System.Drawing.Size(871, 17)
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
        Me.TC.Size = New System.Drawing.Size(900, 588)
        Me.TC.TabIndex = 2
        '
        'TPGrid
        '
        Me.TPGrid.Controls.Add(Me.gridCode)
        Me.TPGrid.Location = New System.Drawing.Point(4, 25)
        Me.TPGrid.Name = "TPGrid"
        Me.TPGrid.Padding = New System.Windows.Forms.Padding(3)
        Me.TPGrid.Size = New System.Drawing.Size(892, 559)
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
        Me.gridCode.Size = New System.Drawing.Size(886, 553)
        Me.gridCode.TabIndex = 1
        '
        'TPForm
        '
        Me.TPForm.Controls.Add(Me.Pnl)
        Me.TPForm.Location = New System.Drawing.Point(4, 25)
        Me.TPForm.Name = "TPForm"
        Me.TPForm.Padding = New System.Windows.Forms.Padding(3)
        Me.TPForm.Size = New System.Drawing.Size(892, 559)
        Me.TPForm.TabIndex = 1
        Me.TPForm.UseVisualStyleBackColor = True
        '
        'Pnl
        '
        Me.Pnl.AutoScroll = True
        Me.Pnl.Controls.Add(Me.PnlDetail)
        Me.Pnl.Controls.Add(Me.TLPBut)
        Me.Pnl.Controls.Add(Me.SS)
        Me.Pnl.Controls.Add(Me.TLP)
        Me.Pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl.Location = New System.Drawing.Point(3, 3)
        Me.Pnl.Name = "Pnl"
        Me.Pnl.Size = New System.Drawing.Size(886, 553)
        Me.Pnl.TabIndex = 0
        '
        'PnlDetail
        '
        Me.PnlDetail.AutoScroll = True
        Me.PnlDetail.BackColor = System.Drawing.Color.Silver
        Me.PnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDetail.Location = New System.Drawing.Point(0, 301)
        Me.PnlDetail.Name = "PnlDetail"
        Me.PnlDetail.Size = New System.Drawing.Size(886, 230)
        Me.PnlDetail.TabIndex = 10
        '
        'TLPBut
        '
        Me.TLPBut.ColumnCount = 7
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLPBut.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBut.Controls.Add(Me.butApply, 1, 1)
        Me.TLPBut.Controls.Add(Me.butClose, 5, 1)
        Me.TLPBut.Controls.Add(Me.butCancel, 3, 1)
        Me.TLPBut.Controls.Add(Me.lblDetail, 0, 2)
        Me.TLPBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLPBut.Location = New System.Drawing.Point(0, 213)
        Me.TLPBut.Name = "TLPBut"
        Me.TLPBut.RowCount = 3
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPBut.Size = New System.Drawing.Size(886, 88)
        Me.TLPBut.TabIndex = 7
        '
        'butApply
        '
        Me.butApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butApply.Location = New System.Drawing.Point(276, 33)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(94, 24)
        Me.butApply.TabIndex = 15
        Me.butApply.Text = "Apply"
        '
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butClose.Location = New System.Drawing.Point(516, 33)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(94, 24)
        Me.butClose.TabIndex = 17
        Me.butClose.Text = "Close"
        '
        'butCancel
        '
        Me.butCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butCancel.Location = New System.Drawing.Point(396, 33)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(94, 24)
        Me.butCancel.TabIndex = 16
        Me.butCancel.Text = "Cancel"
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail.Location = New System.Drawing.Point(3, 60)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(267, 30)
        Me.lblDetail.TabIndex = 9
        Me.lblDetail.Text = "Order Details"
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TLP
        '
        Me.TLP.ColumnCount = 7
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TLP.Controls.Add(Me.lblOrderID, 1, 1)
        Me.TLP.Controls.Add(Me.nudOrderID, 2, 1)
        Me.TLP.Controls.Add(Me.lblEmployeeID, 1, 3)
        Me.TLP.Controls.Add(Me.cbEmployeeID, 2, 3)
        Me.TLP.Controls.Add(Me.lblRequiredDate, 1, 5)
        Me.TLP.Controls.Add(Me.dtpRequiredDate, 2, 5)
        Me.TLP.Controls.Add(Me.lblShipVia, 1, 7)
        Me.TLP.Controls.Add(Me.cbShipVia, 2, 7)
        Me.TLP.Controls.Add(Me.lblShipName, 1, 9)
        Me.TLP.Controls.Add(Me.tbShipName, 2, 9)
        Me.TLP.Controls.Add(Me.lblShipCity, 1, 11)
        Me.TLP.Controls.Add(Me.tbShipCity, 2, 11)
        Me.TLP.Controls.Add(Me.lblShipPostalCode, 1, 13)
        Me.TLP.Controls.Add(Me.tbShipPostalCode, 2, 13)
        Me.TLP.Controls.Add(Me.lblCustomerID, 4, 1)
        Me.TLP.Controls.Add(Me.cbCustomerID, 5, 1)
        Me.TLP.Controls.Add(Me.lblOrderDate, 4, 3)
        Me.TLP.Controls.Add(Me.dtpOrderDate, 5, 3)
        Me.TLP.Controls.Add(Me.lblShippedDate, 4, 5)
        Me.TLP.Controls.Add(Me.dtpShippedDate, 5, 5)
        Me.TLP.Controls.Add(Me.lblFreight, 4, 7)
        Me.TLP.Controls.Add(Me.nudFreight, 5, 7)
        Me.TLP.Controls.Add(Me.lblShipAddress, 4, 9)
        Me.TLP.Controls.Add(Me.tbShipAddress, 5, 9)
        Me.TLP.Controls.Add(Me.lblShipRegion, 4, 11)
        Me.TLP.Controls.Add(Me.tbShipRegion, 5, 11)
        Me.TLP.Controls.Add(Me.lblShipCountry, 4, 13)
        Me.TLP.Controls.Add(Me.tbShipCountry, 5, 13)
        Me.TLP.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP.Location = New System.Drawing.Point(0, 0)
        Me.TLP.Name = "TLP"
        Me.TLP.RowCount = 15
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TLP.Size = New System.Drawing.Size(886, 213)
        Me.TLP.TabIndex = 1
        '
        'lblOrderID
        '
        Me.lblOrderID.AutoSize = True
        Me.lblOrderID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrderID.Image = My.Resources.Resources.key
        Me.lblOrderID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOrderID.Location = New System.Drawing.Point(122, 5)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.Size = New System.Drawing.Size(119, 24)
        Me.lblOrderID.TabIndex = 0
        Me.lblOrderID.Text = "Order I D"
        Me.lblOrderID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudOrderID
        '
        Me.nudOrderID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudOrderID.Enabled = False
        Me.nudOrderID.Location = New System.Drawing.Point(247, 8)
        Me.nudOrderID.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudOrderID.Name = "nudOrderID"
        Me.nudOrderID.Size = New System.Drawing.Size(194, 23)
        Me.nudOrderID.TabIndex = 0
        Me.nudOrderID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOrderID.ThousandsSeparator = True
        '
        'lblEmployeeID
        '
        Me.lblEmployeeID.AutoSize = True
        Me.lblEmployeeID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEmployeeID.Location = New System.Drawing.Point(122, 34)
        Me.lblEmployeeID.Name = "lblEmployeeID"
        Me.lblEmployeeID.Size = New System.Drawing.Size(119, 24)
        Me.lblEmployeeID.TabIndex = 1
        Me.lblEmployeeID.Text = "Employee I D"
        Me.lblEmployeeID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cbEmployeeID
        '
        Me.cbEmployeeID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbEmployeeID.FormattingEnabled = True
        Me.cbEmployeeID.Location = New System.Drawing.Point(247, 37)
        Me.cbEmployeeID.Name = "cbEmployeeID"
        Me.cbEmployeeID.Size = New System.Drawing.Size(194, 24)
        Me.cbEmployeeID.TabIndex = 2
        '
        'lblRequiredDate
        '
        Me.lblRequiredDate.AutoSize = True
        Me.lblRequiredDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRequiredDate.Location = New System.Drawing.Point(122, 63)
        Me.lblRequiredDate.Name = "lblRequiredDate"
        Me.lblRequiredDate.Size = New System.Drawing.Size(119, 24)
        Me.lblRequiredDate.TabIndex = 3
        Me.lblRequiredDate.Text = "Required Date"
        Me.lblRequiredDate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'dtpRequiredDate
        '
        Me.dtpRequiredDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpRequiredDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRequiredDate.Location = New System.Drawing.Point(247, 66)
        Me.dtpRequiredDate.Name = "dtpRequiredDate"
        Me.dtpRequiredDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpRequiredDate.TabIndex = 4
        '
        'lblShipVia
        '
        Me.lblShipVia.AutoSize = True
        Me.lblShipVia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipVia.Location = New System.Drawing.Point(122, 92)
        Me.lblShipVia.Name = "lblShipVia"
        Me.lblShipVia.Size = New System.Drawing.Size(119, 24)
        Me.lblShipVia.TabIndex = 5
        Me.lblShipVia.Text = "Ship Via"
        Me.lblShipVia.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cbShipVia
        '
        Me.cbShipVia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbShipVia.FormattingEnabled = True
        Me.cbShipVia.Location = New System.Drawing.Point(247, 95)
        Me.cbShipVia.Name = "cbShipVia"
        Me.cbShipVia.Size = New System.Drawing.Size(194, 24)
        Me.cbShipVia.TabIndex = 6
        '
        'lblShipName
        '
        Me.lblShipName.AutoSize = True
        Me.lblShipName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipName.Location = New System.Drawing.Point(122, 121)
        Me.lblShipName.Name = "lblShipName"
        Me.lblShipName.Size = New System.Drawing.Size(119, 24)
        Me.lblShipName.TabIndex = 7
        Me.lblShipName.Text = "Ship Name"
        Me.lblShipName.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipName
        '
        Me.tbShipName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipName.Location = New System.Drawing.Point(247, 124)
        Me.tbShipName.Name = "tbShipName"
        Me.tbShipName.Size = New System.Drawing.Size(194, 23)
        Me.tbShipName.TabIndex = 8
        '
        'lblShipCity
        '
        Me.lblShipCity.AutoSize = True
        Me.lblShipCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipCity.Location = New System.Drawing.Point(122, 150)
        Me.lblShipCity.Name = "lblShipCity"
        Me.lblShipCity.Size = New System.Drawing.Size(119, 24)
        Me.lblShipCity.TabIndex = 9
        Me.lblShipCity.Text = "Ship City"
        Me.lblShipCity.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipCity
        '
        Me.tbShipCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipCity.Location = New System.Drawing.Point(247, 153)
        Me.tbShipCity.Name = "tbShipCity"
        Me.tbShipCity.Size = New System.Drawing.Size(194, 23)
        Me.tbShipCity.TabIndex = 10
        '
        'lblShipPostalCode
        '
        Me.lblShipPostalCode.AutoSize = True
        Me.lblShipPostalCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipPostalCode.Location = New System.Drawing.Point(122, 179)
        Me.lblShipPostalCode.Name = "lblShipPostalCode"
        Me.lblShipPostalCode.Size = New System.Drawing.Size(119, 24)
        Me.lblShipPostalCode.TabIndex = 11
        Me.lblShipPostalCode.Text = "Ship Postal Code"
        Me.lblShipPostalCode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipPostalCode
        '
        Me.tbShipPostalCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipPostalCode.Location = New System.Drawing.Point(247, 182)
        Me.tbShipPostalCode.Name = "tbShipPostalCode"
        Me.tbShipPostalCode.Size = New System.Drawing.Size(194, 23)
        Me.tbShipPostalCode.TabIndex = 12
        '
        'lblCustomerID
        '
        Me.lblCustomerID.AutoSize = True
        Me.lblCustomerID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCustomerID.Location = New System.Drawing.Point(467, 5)
        Me.lblCustomerID.Name = "lblCustomerID"
        Me.lblCustomerID.Size = New System.Drawing.Size(96, 24)
        Me.lblCustomerID.TabIndex = 13
        Me.lblCustomerID.Text = "Customer I D"
        Me.lblCustomerID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cbCustomerID
        '
        Me.cbCustomerID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCustomerID.FormattingEnabled = True
        Me.cbCustomerID.Location = New System.Drawing.Point(569, 8)
        Me.cbCustomerID.Name = "cbCustomerID"
        Me.cbCustomerID.Size = New System.Drawing.Size(194, 24)
        Me.cbCustomerID.TabIndex = 1
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrderDate.Location = New System.Drawing.Point(467, 34)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(96, 24)
        Me.lblOrderDate.TabIndex = 14
        Me.lblOrderDate.Text = "Order Date"
        Me.lblOrderDate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'dtpOrderDate
        '
        Me.dtpOrderDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpOrderDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOrderDate.Location = New System.Drawing.Point(569, 37)
        Me.dtpOrderDate.Name = "dtpOrderDate"
        Me.dtpOrderDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpOrderDate.TabIndex = 3
        '
        'lblShippedDate
        '
        Me.lblShippedDate.AutoSize = True
        Me.lblShippedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShippedDate.Location = New System.Drawing.Point(467, 63)
        Me.lblShippedDate.Name = "lblShippedDate"
        Me.lblShippedDate.Size = New System.Drawing.Size(96, 24)
        Me.lblShippedDate.TabIndex = 15
        Me.lblShippedDate.Text = "Shipped Date"
        Me.lblShippedDate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'dtpShippedDate
        '
        Me.dtpShippedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpShippedDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpShippedDate.Location = New System.Drawing.Point(569, 66)
        Me.dtpShippedDate.Name = "dtpShippedDate"
        Me.dtpShippedDate.ShowCheckBox = True
        Me.dtpShippedDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpShippedDate.TabIndex = 5
        '
        'lblFreight
        '
        Me.lblFreight.AutoSize = True
        Me.lblFreight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreight.Location = New System.Drawing.Point(467, 92)
        Me.lblFreight.Name = "lblFreight"
        Me.lblFreight.Size = New System.Drawing.Size(96, 24)
        Me.lblFreight.TabIndex = 16
        Me.lblFreight.Text = "Freight"
        Me.lblFreight.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'nudFreight
        '
        Me.nudFreight.DecimalPlaces = 4
        Me.nudFreight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudFreight.Location = New System.Drawing.Point(569, 95)
        Me.nudFreight.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudFreight.Name = "nudFreight"
        Me.nudFreight.Size = New System.Drawing.Size(194, 23)
        Me.nudFreight.TabIndex = 7
        Me.nudFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFreight.ThousandsSeparator = True
        '
        'lblShipAddress
        '
        Me.lblShipAddress.AutoSize = True
        Me.lblShipAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipAddress.Location = New System.Drawing.Point(467, 121)
        Me.lblShipAddress.Name = "lblShipAddress"
        Me.lblShipAddress.Size = New System.Drawing.Size(96, 24)
        Me.lblShipAddress.TabIndex = 17
        Me.lblShipAddress.Text = "Ship Address"
        Me.lblShipAddress.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipAddress
        '
        Me.tbShipAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipAddress.Location = New System.Drawing.Point(569, 124)
        Me.tbShipAddress.Name = "tbShipAddress"
        Me.tbShipAddress.Size = New System.Drawing.Size(194, 23)
        Me.tbShipAddress.TabIndex = 9
        '
        'lblShipRegion
        '
        Me.lblShipRegion.AutoSize = True
        Me.lblShipRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipRegion.Location = New System.Drawing.Point(467, 150)
        Me.lblShipRegion.Name = "lblShipRegion"
        Me.lblShipRegion.Size = New System.Drawing.Size(96, 24)
        Me.lblShipRegion.TabIndex = 18
        Me.lblShipRegion.Text = "Ship Region"
        Me.lblShipRegion.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipRegion
        '
        Me.tbShipRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipRegion.Location = New System.Drawing.Point(569, 153)
        Me.tbShipRegion.Name = "tbShipRegion"
        Me.tbShipRegion.Size = New System.Drawing.Size(194, 23)
        Me.tbShipRegion.TabIndex = 11
        '
        'lblShipCountry
        '
        Me.lblShipCountry.AutoSize = True
        Me.lblShipCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipCountry.Location = New System.Drawing.Point(467, 179)
        Me.lblShipCountry.Name = "lblShipCountry"
        Me.lblShipCountry.Size = New System.Drawing.Size(96, 24)
        Me.lblShipCountry.TabIndex = 19
        Me.lblShipCountry.Text = "Ship Country"
        Me.lblShipCountry.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipCountry
        '
        Me.tbShipCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipCountry.Location = New System.Drawing.Point(569, 182)
        Me.tbShipCountry.Name = "tbShipCountry"
        Me.tbShipCountry.Size = New System.Drawing.Size(194, 23)
        Me.tbShipCountry.TabIndex = 13
        '
        'frmOrders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 613)
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.TS)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrders"
        Me.Text = "MD # 1 - [Orders]"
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
        Me.TLPBut.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.TLP.PerformLayout()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFreight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TS As ToolStrip
    Friend WithEvents SS As StatusStrip
    Friend WithEvents SSLabel As ToolStripStatusLabel
    Friend WithEvents Head As ToolStripLabel
    Friend WithEvents bAdd As ToolStripButton
    Friend WithEvents sp1 As ToolStripSeparator
    Friend WithEvents bEdit As ToolStripButton
    Friend WithEvents sp2 As ToolStripSeparator
    Friend WithEvents bDelete As ToolStripButton
    Friend WithEvents sp3 As ToolStripSeparator
    Friend WithEvents bCancel As ToolStripButton
    Friend WithEvents sp4 As ToolStripSeparator
    Friend WithEvents bRefresh As ToolStripButton
    Friend WithEvents TC As TabControl
    Friend WithEvents TPGrid As TabPage
    Friend WithEvents gridCode As DataGridView
    Friend WithEvents TPForm As TabPage
    Friend WithEvents Pnl As Panel
    Friend WithEvents TLP As TableLayoutPanel
    Friend WithEvents lblOrderID As Label
    Friend WithEvents lblCustomerID As Label
    Friend WithEvents lblEmployeeID As Label
    Friend WithEvents lblOrderDate As Label
    Friend WithEvents lblRequiredDate As Label
    Friend WithEvents lblShippedDate As Label
    Friend WithEvents lblShipVia As Label
    Friend WithEvents lblFreight As Label
    Friend WithEvents lblShipName As Label
    Friend WithEvents lblShipAddress As Label
    Friend WithEvents lblShipCity As Label
    Friend WithEvents lblShipRegion As Label
    Friend WithEvents lblShipPostalCode As Label
    Friend WithEvents lblShipCountry As Label
    Friend WithEvents nudOrderID As NumericUpDown
    Friend WithEvents cbCustomerID As ComboBox
    Friend WithEvents cbEmployeeID As ComboBox
    Friend WithEvents dtpOrderDate As DateTimePicker
    Friend WithEvents dtpRequiredDate As DateTimePicker
    Friend WithEvents dtpShippedDate As DateTimePicker
    Friend WithEvents cbShipVia As ComboBox
    Friend WithEvents nudFreight As NumericUpDown
    Friend WithEvents tbShipName As TextBox
    Friend WithEvents tbShipAddress As TextBox
    Friend WithEvents tbShipCity As TextBox
    Friend WithEvents tbShipRegion As TextBox
    Friend WithEvents tbShipPostalCode As TextBox
    Friend WithEvents tbShipCountry As TextBox
    Friend WithEvents butClose As Button
    Friend WithEvents butCancel As Button
    Friend WithEvents butApply As Button
    Friend WithEvents TLPBut As TableLayoutPanel
    Friend WithEvents sp5 As ToolStripSeparator
    Friend WithEvents bExport As ToolStripDropDownButton
    Friend WithEvents bWord As ToolStripMenuItem
    Friend WithEvents bExcel As ToolStripMenuItem
    Friend WithEvents PnlDetail As Panel
    Friend WithEvents lblDetail As Label
    Friend WithEvents bPDF As ToolStripMenuItem
End Class
