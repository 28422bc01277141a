<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class diaFreqTable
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.dgvFreqTable = New System.Windows.Forms.DataGridView()
        Me.dgvFreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBandwith = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvFreqTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(124, 333)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(74, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'dgvFreqTable
        '
        Me.dgvFreqTable.AllowUserToAddRows = False
        Me.dgvFreqTable.AllowUserToDeleteRows = False
        Me.dgvFreqTable.AllowUserToResizeColumns = False
        Me.dgvFreqTable.AllowUserToResizeRows = False
        Me.dgvFreqTable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFreqTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFreqTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvFreq, Me.dgvBandwith})
        Me.dgvFreqTable.Location = New System.Drawing.Point(24, 10)
        Me.dgvFreqTable.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvFreqTable.MultiSelect = False
        Me.dgvFreqTable.Name = "dgvFreqTable"
        Me.dgvFreqTable.ReadOnly = True
        Me.dgvFreqTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvFreqTable.RowTemplate.Height = 24
        Me.dgvFreqTable.Size = New System.Drawing.Size(235, 313)
        Me.dgvFreqTable.TabIndex = 1
        '
        'dgvFreq
        '
        Me.dgvFreq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvFreq.HeaderText = "Frequency"
        Me.dgvFreq.Name = "dgvFreq"
        Me.dgvFreq.ReadOnly = True
        Me.dgvFreq.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvFreq.Width = 63
        '
        'dgvBandwith
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvBandwith.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBandwith.HeaderText = "Bandwidth"
        Me.dgvBandwith.Name = "dgvBandwith"
        Me.dgvBandwith.ReadOnly = True
        Me.dgvBandwith.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBandwith.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgvBandwith.Width = 63
        '
        'diaFreqTable
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 374)
        Me.Controls.Add(Me.dgvFreqTable)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "diaFreqTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "diaFreqTable"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvFreqTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents dgvFreqTable As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBandwith As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
