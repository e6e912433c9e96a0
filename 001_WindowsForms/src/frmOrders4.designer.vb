<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrders4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrders4))
        Me.TS = New System.Windows.Forms.ToolStrip()
        Me.Head = New System.Windows.Forms.ToolStripLabel()
        Me.bSave = New System.Windows.Forms.ToolStripButton()
        Me.sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bDelete = New System.Windows.Forms.ToolStripButton()
        Me.sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bCancel = New System.Windows.Forms.ToolStripButton()
        Me.sp4 = New System.Windows.Forms.ToolStripSeparator()
        Me.bExport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.bPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.bWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.bExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.gridCode = New System.Windows.Forms.DataGridView()
        Me.TS.SuspendLayout()
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Head, Me.bSave, Me.sp1, Me.bDelete, Me.sp2, Me.bCancel, Me.sp4, Me.bExport})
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
        'bSave
        '
        Me.bSave.Image = My.Resources.Resources.save
        Me.bSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(61, 22)
        Me.bSave.Text = "Save"
        '
        'sp1
        '
        Me.sp1.Name = "sp1"
        Me.sp1.Size = New System.Drawing.Size(6, 25)
        '
        'bDelete
        '
        Me.bDelete.Image = My.Resources.Resources.delete
        Me.bDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bDelete.Name = "bDelete"
        Me.bDelete.Size = New System.Drawing.Size(70, 22)
        Me.bDelete.Text = "Delete"
        '
        'sp2
        '
        Me.sp2.Name = "sp2"
        Me.sp2.Size = New System.Drawing.Size(6, 25)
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
        'gridCode
        '
        Me.gridCode.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridCode.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gridCode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCode.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.gridCode.Location = New System.Drawing.Point(0, 25)
        Me.gridCode.Margin = New System.Windows.Forms.Padding(4)
        Me.gridCode.MultiSelect = False
        Me.gridCode.Name = "gridCode"
        Me.gridCode.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCode.Size = New System.Drawing.Size(900, 348)
        Me.gridCode.TabIndex = 2
        '
        'frmOrders4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 373)
        Me.Controls.Add(Me.gridCode)
        Me.Controls.Add(Me.TS)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrders4"
        Me.Text = "# 4 - [Orders]"
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        CType(Me.gridCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS As System.Windows.Forms.ToolStrip
    Friend WithEvents Head As System.Windows.Forms.ToolStripLabel
    Friend WithEvents bSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bExport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents bWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gridCode As System.Windows.Forms.DataGridView
    Friend WithEvents bPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents sp2 As System.Windows.Forms.ToolStripSeparator
End Class
