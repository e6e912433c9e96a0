<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrders3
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrders3))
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
        Me.bPDF_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.bPDF_Current = New System.Windows.Forms.ToolStripMenuItem()
        Me.bWord_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.bWord_Current = New System.Windows.Forms.ToolStripMenuItem()
        Me.bExcel_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.bExcel_Current = New System.Windows.Forms.ToolStripMenuItem()
        Me.sp6 = New System.Windows.Forms.ToolStripSeparator()
        Me.bSplitter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.bSplitGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.bSplitEntry = New System.Windows.Forms.ToolStripMenuItem()
        Me.bSplitBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.SS = New System.Windows.Forms.StatusStrip()
        Me.SSLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TLPBN = New System.Windows.Forms.TableLayoutPanel()
        Me.BN = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BS = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SC = New System.Windows.Forms.SplitContainer()
        Me.gridCode = New System.Windows.Forms.DataGridView()
        Me.Pnl = New System.Windows.Forms.Panel()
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
        Me.TLPBut = New System.Windows.Forms.TableLayoutPanel()
        Me.butApply = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.TS.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.TLPBN.SuspendLayout()
        CType(Me.BN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN.SuspendLayout()
        CType(Me.BS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC.Panel1.SuspendLayout()
        Me.SC.Panel2.SuspendLayout()
        Me.SC.SuspendLayout()
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl.SuspendLayout()
        Me.TLP.SuspendLayout()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLPBut.SuspendLayout()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Head, Me.bAdd, Me.sp1, Me.bEdit, Me.sp2, Me.bDelete, Me.sp3, Me.bCancel, Me.sp4, Me.bRefresh, Me.sp5, Me.bExport, Me.sp6, Me.bSplitter})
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
        Me.bExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bPDF_All, Me.bPDF_Current, Me.bWord_All, Me.bWord_Current, Me.bExcel_All, Me.bExcel_Current})
        Me.bExport.Image = My.Resources.Resources.export
        Me.bExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bExport.Name = "bExport"
        Me.bExport.Size = New System.Drawing.Size(79, 22)
        Me.bExport.Text = "Export"
        '
        'bPDF_All
        '
        Me.bPDF_All.Image = My.Resources.Resources.pdf
        Me.bPDF_All.Name = "bPDF_All"
        Me.bPDF_All.Size = New System.Drawing.Size(176, 22)
        Me.bPDF_All.Text = "PDF (All)"
        '
        'bPDF_Current
        '
        Me.bPDF_Current.Image = My.Resources.Resources.pdf
        Me.bPDF_Current.Name = "bPDF_Current"
        Me.bPDF_Current.Size = New System.Drawing.Size(176, 22)
        Me.bPDF_Current.Text = "PDF (Current)"
        '
        'bWord_All
        '
        Me.bWord_All.Image = My.Resources.Resources.word
        Me.bWord_All.Name = "bWord_All"
        Me.bWord_All.Size = New System.Drawing.Size(176, 22)
        Me.bWord_All.Text = "Word (All)"
        '
        'bWord_Current
        '
        Me.bWord_Current.Image = My.Resources.Resources.word
        Me.bWord_Current.Name = "bWord_Current"
        Me.bWord_Current.Size = New System.Drawing.Size(176, 22)
        Me.bWord_Current.Text = "Word (Current)"
        '
        'bExcel_All
        '
        Me.bExcel_All.Image = My.Resources.Resources.excel
        Me.bExcel_All.Name = "bExcel_All"
        Me.bExcel_All.Size = New System.Drawing.Size(176, 22)
        Me.bExcel_All.Text = "Excel (All)"
        '
        'bExcel_Current
        '
        Me.bExcel_Current.Image = My.Resources.Resources.excel
        Me.bExcel_Current.Name = "bExcel_Current"
        Me.bExcel_Current.Size = New System.Drawing.Size(176, 22)
        Me.bExcel_Current.Text = "Excel (Current)"
        '
        'sp6
        '
        Me.sp6.Name = "sp6"
        Me.sp6.Size = New System.Drawing.Size(6, 25)
        '
        'bSplitter
        '
        Me.bSplitter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bSplitGrid, Me.bSplitEntry, Me.bSplitBoth})
        Me.bSplitter.Image = My.Resources.Resources.split
        Me.bSplitter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bSplitter.Name = "bSplitter"
        Me.bSplitter.Size = New System.Drawing.Size(85, 22)
        Me.bSplitter.Text = "Splitter"
        '
        'bSplitGrid
        '
        Me.bSplitGrid.Image = My.Resources.Resources.grid
        Me.bSplitGrid.Name = "bSplitGrid"
        Me.bSplitGrid.Size = New System.Drawing.Size(152, 22)
        Me.bSplitGrid.Text = "Show Grid"
        '
        'bSplitEntry
        '
        Me.bSplitEntry.Image = My.Resources.Resources.form
        Me.bSplitEntry.Name = "bSplitEntry"
        Me.bSplitEntry.Size = New System.Drawing.Size(152, 22)
        Me.bSplitEntry.Text = "Show Entry"
        '
        'bSplitBoth
        '
        Me.bSplitBoth.Image = My.Resources.Resources.forms
        Me.bSplitBoth.Name = "bSplitBoth"
        Me.bSplitBoth.Size = New System.Drawing.Size(152, 22)
        Me.bSplitBoth.Text = "Show Both"
        '
        'SS
        '
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SSLabel})
        Me.SS.Location = New System.Drawing.Point(0, 591)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(900, 22)
        Me.SS.TabIndex = 2
        '
        'SSLabel
        '
        Me.SSLabel.Name = "SSLabel"
        Me.SSLabel.Size = New System.Drawing.Size(885, 17)
        Me.SSLabel.Spring = True
        Me.SSLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TLPBN
        '
        Me.TLPBN.ColumnCount = 3
        Me.TLPBN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 227.0!))
        Me.TLPBN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPBN.Controls.Add(Me.BN, 1, 1)
        Me.TLPBN.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TLPBN.Location = New System.Drawing.Point(0, 554)
        Me.TLPBN.Margin = New System.Windows.Forms.Padding(4)
        Me.TLPBN.Name = "TLPBN"
        Me.TLPBN.RowCount = 2
        Me.TLPBN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TLPBN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPBN.Size = New System.Drawing.Size(900, 37)
        Me.TLPBN.TabIndex = 11
        '
        'BN
        '
        Me.BN.AddNewItem = Nothing
        Me.BN.BindingSource = Me.BS
        Me.BN.CountItem = Me.BindingNavigatorCountItem
        Me.BN.DeleteItem = Nothing
        Me.BN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BN.Location = New System.Drawing.Point(336, 6)
        Me.BN.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN.Name = "BN"
        Me.BN.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN.Size = New System.Drawing.Size(227, 31)
        Me.BN.TabIndex = 0
        Me.BN.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 28)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = My.Resources.Resources.first
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 28)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = My.Resources.Resources.previous
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 28)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(65, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = My.Resources.Resources._next
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 28)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = My.Resources.Resources.last
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 28)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'SC
        '
        Me.SC.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SC.Location = New System.Drawing.Point(0, 25)
        Me.SC.Name = "SC"
        Me.SC.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SC.Panel1
        '
        Me.SC.Panel1.Controls.Add(Me.gridCode)
        '
        'SC.Panel2
        '
        Me.SC.Panel2.Controls.Add(Me.Pnl)
        Me.SC.Size = New System.Drawing.Size(900, 529)
        Me.SC.SplitterDistance = 220
        Me.SC.SplitterWidth = 10
        Me.SC.TabIndex = 12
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
        Me.gridCode.Location = New System.Drawing.Point(0, 0)
        Me.gridCode.MultiSelect = False
        Me.gridCode.Name = "gridCode"
        Me.gridCode.ReadOnly = True
        Me.gridCode.RowTemplate.ReadOnly = True
        Me.gridCode.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridCode.Size = New System.Drawing.Size(900, 220)
        Me.gridCode.TabIndex = 1
        '
        'Pnl
        '
        Me.Pnl.AutoScroll = True
        Me.Pnl.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl.Controls.Add(Me.TLP)
        Me.Pnl.Controls.Add(Me.TLPBut)
        Me.Pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl.Location = New System.Drawing.Point(0, 0)
        Me.Pnl.Name = "Pnl"
        Me.Pnl.Size = New System.Drawing.Size(900, 299)
        Me.Pnl.TabIndex = 1001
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
        Me.TLP.Size = New System.Drawing.Size(900, 213)
        Me.TLP.TabIndex = 1
        '
        'lblOrderID
        '
        Me.lblOrderID.AutoSize = True
        Me.lblOrderID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrderID.Image = My.Resources.Resources.key
        Me.lblOrderID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOrderID.Location = New System.Drawing.Point(129, 5)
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
        Me.nudOrderID.Location = New System.Drawing.Point(254, 8)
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
        Me.lblEmployeeID.Location = New System.Drawing.Point(129, 34)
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
        Me.cbEmployeeID.Location = New System.Drawing.Point(254, 37)
        Me.cbEmployeeID.Name = "cbEmployeeID"
        Me.cbEmployeeID.Size = New System.Drawing.Size(194, 24)
        Me.cbEmployeeID.TabIndex = 2
        '
        'lblRequiredDate
        '
        Me.lblRequiredDate.AutoSize = True
        Me.lblRequiredDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRequiredDate.Location = New System.Drawing.Point(129, 63)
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
        Me.dtpRequiredDate.Location = New System.Drawing.Point(254, 66)
        Me.dtpRequiredDate.Name = "dtpRequiredDate"
        Me.dtpRequiredDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpRequiredDate.TabIndex = 4
        '
        'lblShipVia
        '
        Me.lblShipVia.AutoSize = True
        Me.lblShipVia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipVia.Location = New System.Drawing.Point(129, 92)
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
        Me.cbShipVia.Location = New System.Drawing.Point(254, 95)
        Me.cbShipVia.Name = "cbShipVia"
        Me.cbShipVia.Size = New System.Drawing.Size(194, 24)
        Me.cbShipVia.TabIndex = 6
        '
        'lblShipName
        '
        Me.lblShipName.AutoSize = True
        Me.lblShipName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipName.Location = New System.Drawing.Point(129, 121)
        Me.lblShipName.Name = "lblShipName"
        Me.lblShipName.Size = New System.Drawing.Size(119, 24)
        Me.lblShipName.TabIndex = 7
        Me.lblShipName.Text = "Ship Name"
        Me.lblShipName.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipName
        '
        Me.tbShipName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipName.Location = New System.Drawing.Point(254, 124)
        Me.tbShipName.Name = "tbShipName"
        Me.tbShipName.Size = New System.Drawing.Size(194, 23)
        Me.tbShipName.TabIndex = 8
        '
        'lblShipCity
        '
        Me.lblShipCity.AutoSize = True
        Me.lblShipCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipCity.Location = New System.Drawing.Point(129, 150)
        Me.lblShipCity.Name = "lblShipCity"
        Me.lblShipCity.Size = New System.Drawing.Size(119, 24)
        Me.lblShipCity.TabIndex = 9
        Me.lblShipCity.Text = "Ship City"
        Me.lblShipCity.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipCity
        '
        Me.tbShipCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipCity.Location = New System.Drawing.Point(254, 153)
        Me.tbShipCity.Name = "tbShipCity"
        Me.tbShipCity.Size = New System.Drawing.Size(194, 23)
        Me.tbShipCity.TabIndex = 10
        '
        'lblShipPostalCode
        '
        Me.lblShipPostalCode.AutoSize = True
        Me.lblShipPostalCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipPostalCode.Location = New System.Drawing.Point(129, 179)
        Me.lblShipPostalCode.Name = "lblShipPostalCode"
        Me.lblShipPostalCode.Size = New System.Drawing.Size(119, 24)
        Me.lblShipPostalCode.TabIndex = 11
        Me.lblShipPostalCode.Text = "Ship Postal Code"
        Me.lblShipPostalCode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipPostalCode
        '
        Me.tbShipPostalCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipPostalCode.Location = New System.Drawing.Point(254, 182)
        Me.tbShipPostalCode.Name = "tbShipPostalCode"
        Me.tbShipPostalCode.Size = New System.Drawing.Size(194, 23)
        Me.tbShipPostalCode.TabIndex = 12
        '
        'lblCustomerID
        '
        Me.lblCustomerID.AutoSize = True
        Me.lblCustomerID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCustomerID.Location = New System.Drawing.Point(474, 5)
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
        Me.cbCustomerID.Location = New System.Drawing.Point(576, 8)
        Me.cbCustomerID.Name = "cbCustomerID"
        Me.cbCustomerID.Size = New System.Drawing.Size(194, 24)
        Me.cbCustomerID.TabIndex = 1
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrderDate.Location = New System.Drawing.Point(474, 34)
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
        Me.dtpOrderDate.Location = New System.Drawing.Point(576, 37)
        Me.dtpOrderDate.Name = "dtpOrderDate"
        Me.dtpOrderDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpOrderDate.TabIndex = 3
        '
        'lblShippedDate
        '
        Me.lblShippedDate.AutoSize = True
        Me.lblShippedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShippedDate.Location = New System.Drawing.Point(474, 63)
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
        Me.dtpShippedDate.Location = New System.Drawing.Point(576, 66)
        Me.dtpShippedDate.Name = "dtpShippedDate"
        Me.dtpShippedDate.ShowCheckBox = True
        Me.dtpShippedDate.Size = New System.Drawing.Size(194, 23)
        Me.dtpShippedDate.TabIndex = 5
        '
        'lblFreight
        '
        Me.lblFreight.AutoSize = True
        Me.lblFreight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreight.Location = New System.Drawing.Point(474, 92)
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
        Me.nudFreight.Location = New System.Drawing.Point(576, 95)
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
        Me.lblShipAddress.Location = New System.Drawing.Point(474, 121)
        Me.lblShipAddress.Name = "lblShipAddress"
        Me.lblShipAddress.Size = New System.Drawing.Size(96, 24)
        Me.lblShipAddress.TabIndex = 17
        Me.lblShipAddress.Text = "Ship Address"
        Me.lblShipAddress.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipAddress
        '
        Me.tbShipAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipAddress.Location = New System.Drawing.Point(576, 124)
        Me.tbShipAddress.Name = "tbShipAddress"
        Me.tbShipAddress.Size = New System.Drawing.Size(194, 23)
        Me.tbShipAddress.TabIndex = 9
        '
        'lblShipRegion
        '
        Me.lblShipRegion.AutoSize = True
        Me.lblShipRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipRegion.Location = New System.Drawing.Point(474, 150)
        Me.lblShipRegion.Name = "lblShipRegion"
        Me.lblShipRegion.Size = New System.Drawing.Size(96, 24)
        Me.lblShipRegion.TabIndex = 18
        Me.lblShipRegion.Text = "Ship Region"
        Me.lblShipRegion.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipRegion
        '
        Me.tbShipRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipRegion.Location = New System.Drawing.Point(576, 153)
        Me.tbShipRegion.Name = "tbShipRegion"
        Me.tbShipRegion.Size = New System.Drawing.Size(194, 23)
        Me.tbShipRegion.TabIndex = 11
        '
        'lblShipCountry
        '
        Me.lblShipCountry.AutoSize = True
        Me.lblShipCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipCountry.Location = New System.Drawing.Point(474, 179)
        Me.lblShipCountry.Name = "lblShipCountry"
        Me.lblShipCountry.Size = New System.Drawing.Size(96, 24)
        Me.lblShipCountry.TabIndex = 19
        Me.lblShipCountry.Text = "Ship Country"
        Me.lblShipCountry.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tbShipCountry
        '
        Me.tbShipCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipCountry.Location = New System.Drawing.Point(576, 182)
        Me.tbShipCountry.Name = "tbShipCountry"
        Me.tbShipCountry.Size = New System.Drawing.Size(194, 23)
        Me.tbShipCountry.TabIndex = 13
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
        Me.TLPBut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TLPBut.Location = New System.Drawing.Point(0, 254)
        Me.TLPBut.Name = "TLPBut"
        Me.TLPBut.RowCount = 2
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TLPBut.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPBut.Size = New System.Drawing.Size(900, 45)
        Me.TLPBut.TabIndex = 7
        '
        'butApply
        '
        Me.butApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butApply.Location = New System.Drawing.Point(283, 13)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(94, 29)
        Me.butApply.TabIndex = 15
        Me.butApply.Text = "Apply"
        '
        'butClose
        '
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butClose.Location = New System.Drawing.Point(523, 13)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(94, 29)
        Me.butClose.TabIndex = 17
        Me.butClose.Text = "Close"
        '
        'butCancel
        '
        Me.butCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butCancel.Location = New System.Drawing.Point(403, 13)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(94, 29)
        Me.butCancel.TabIndex = 16
        Me.butCancel.Text = "Cancel"
        '
        'frmOrders3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 613)
        Me.Controls.Add(Me.SC)
        Me.Controls.Add(Me.TLPBN)
        Me.Controls.Add(Me.SS)
        Me.Controls.Add(Me.TS)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrders3"
        Me.Text = "# 3 - [Orders]"
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.TLPBN.ResumeLayout(False)
        Me.TLPBN.PerformLayout()
        CType(Me.BN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN.ResumeLayout(False)
        Me.BN.PerformLayout()
        CType(Me.BS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC.Panel1.ResumeLayout(False)
        Me.SC.Panel2.ResumeLayout(False)
        CType(Me.SC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC.ResumeLayout(False)
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.TLP.PerformLayout()
        CType(Me.nudOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFreight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLPBut.ResumeLayout(False)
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
    Friend WithEvents gridCode As System.Windows.Forms.DataGridView
    Friend WithEvents Pnl As System.Windows.Forms.Panel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents lblCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeID As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents lblRequiredDate As System.Windows.Forms.Label
    Friend WithEvents lblShippedDate As System.Windows.Forms.Label
    Friend WithEvents lblShipVia As System.Windows.Forms.Label
    Friend WithEvents lblFreight As System.Windows.Forms.Label
    Friend WithEvents lblShipName As System.Windows.Forms.Label
    Friend WithEvents lblShipAddress As System.Windows.Forms.Label
    Friend WithEvents lblShipCity As System.Windows.Forms.Label
    Friend WithEvents lblShipRegion As System.Windows.Forms.Label
    Friend WithEvents lblShipPostalCode As System.Windows.Forms.Label
    Friend WithEvents lblShipCountry As System.Windows.Forms.Label
    Friend WithEvents nudOrderID As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents cbEmployeeID As System.Windows.Forms.ComboBox
    Friend WithEvents dtpOrderDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRequiredDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpShippedDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbShipVia As System.Windows.Forms.ComboBox
    Friend WithEvents nudFreight As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbShipName As System.Windows.Forms.TextBox
    Friend WithEvents tbShipAddress As System.Windows.Forms.TextBox
    Friend WithEvents tbShipCity As System.Windows.Forms.TextBox
    Friend WithEvents tbShipRegion As System.Windows.Forms.TextBox
    Friend WithEvents tbShipPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents tbShipCountry As System.Windows.Forms.TextBox
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butApply As System.Windows.Forms.Button
    Friend WithEvents TLPBut As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sp5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bExport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents bWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bWord_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExcel_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bWord_Current As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExcel_Current As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sp6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bSplitter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents bSplitGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bSplitEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bSplitBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLPBN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BN As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SC As System.Windows.Forms.SplitContainer
    Friend WithEvents BS As System.Windows.Forms.BindingSource
    Friend WithEvents bPDF_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bPDF_Current As System.Windows.Forms.ToolStripMenuItem
End Class
