<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C012
    Inherits sysPublic.frmBaseForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C012))
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsnNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToResizeColumns = False
        Me.dgvResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.colIsnNo})
        Me.dgvResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResult.Location = New System.Drawing.Point(0, 35)
        Me.dgvResult.MultiSelect = False
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowTemplate.Height = 24
        Me.dgvResult.Size = New System.Drawing.Size(495, 321)
        Me.dgvResult.TabIndex = 14
        '
        'colNo
        '
        Me.colNo.HeaderText = "編號"
        Me.colNo.Name = "colNo"
        '
        'colIsnNo
        '
        Me.colIsnNo.HeaderText = "名稱"
        Me.colIsnNo.Name = "colIsnNo"
        Me.colIsnNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIsnNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(495, 378)
        Me.Controls.Add(Me.dgvResult)
        Me.Name = "C012"
        Me.Text = "C012 線別資料"
        Me.Controls.SetChildIndex(Me.dgvResult, 0)
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsnNo As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
