<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseForm))
        Me.sBar = New System.Windows.Forms.StatusStrip()
        Me.sbNote = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbPro = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbVer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlBar = New System.Windows.Forms.ToolStrip()
        Me.tlAddNew = New System.Windows.Forms.ToolStripButton()
        Me.tlModify = New System.Windows.Forms.ToolStripButton()
        Me.tlSearch = New System.Windows.Forms.ToolStripButton()
        Me.tlDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlImport = New System.Windows.Forms.ToolStripButton()
        Me.tlExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlExit = New System.Windows.Forms.ToolStripButton()
        Me.imgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.sBar.SuspendLayout()
        Me.tlBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'sBar
        '
        Me.sBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbNote, Me.sbInfo, Me.sbPro, Me.sbVer})
        Me.sBar.Location = New System.Drawing.Point(0, 532)
        Me.sBar.Name = "sBar"
        Me.sBar.Size = New System.Drawing.Size(678, 22)
        Me.sBar.TabIndex = 11
        Me.sBar.Text = "StatusStrip1"
        '
        'sbNote
        '
        Me.sbNote.Image = CType(resources.GetObject("sbNote.Image"), System.Drawing.Image)
        Me.sbNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbNote.Name = "sbNote"
        Me.sbNote.Size = New System.Drawing.Size(43, 17)
        Me.sbNote.Text = "Note"
        Me.sbNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbInfo
        '
        Me.sbInfo.Name = "sbInfo"
        Me.sbInfo.Size = New System.Drawing.Size(459, 17)
        Me.sbInfo.Spring = True
        Me.sbInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbPro
        '
        Me.sbPro.Name = "sbPro"
        Me.sbPro.Size = New System.Drawing.Size(120, 16)
        '
        'sbVer
        '
        Me.sbVer.Image = CType(resources.GetObject("sbVer.Image"), System.Drawing.Image)
        Me.sbVer.Name = "sbVer"
        Me.sbVer.Size = New System.Drawing.Size(39, 17)
        Me.sbVer.Text = "ver:"
        Me.sbVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlBar
        '
        Me.tlBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlAddNew, Me.tlModify, Me.tlSearch, Me.tlDel, Me.ToolStripSeparator1, Me.tlPrint, Me.ToolStripSeparator2, Me.tlImport, Me.tlExport, Me.ToolStripSeparator3, Me.tlRefresh, Me.ToolStripSeparator5, Me.tlSave, Me.ToolStripSeparator4, Me.tlExit})
        Me.tlBar.Location = New System.Drawing.Point(0, 0)
        Me.tlBar.Name = "tlBar"
        Me.tlBar.Size = New System.Drawing.Size(678, 35)
        Me.tlBar.TabIndex = 10
        Me.tlBar.Text = "ToolStrip1"
        '
        'tlAddNew
        '
        Me.tlAddNew.Image = CType(resources.GetObject("tlAddNew.Image"), System.Drawing.Image)
        Me.tlAddNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlAddNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlAddNew.Name = "tlAddNew"
        Me.tlAddNew.Size = New System.Drawing.Size(33, 32)
        Me.tlAddNew.Text = "新增"
        Me.tlAddNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlAddNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlModify
        '
        Me.tlModify.Image = CType(resources.GetObject("tlModify.Image"), System.Drawing.Image)
        Me.tlModify.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlModify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlModify.Name = "tlModify"
        Me.tlModify.Size = New System.Drawing.Size(33, 32)
        Me.tlModify.Text = "修改"
        Me.tlModify.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlSearch
        '
        Me.tlSearch.Image = CType(resources.GetObject("tlSearch.Image"), System.Drawing.Image)
        Me.tlSearch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlSearch.Name = "tlSearch"
        Me.tlSearch.Size = New System.Drawing.Size(33, 32)
        Me.tlSearch.Text = "查詢"
        Me.tlSearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlDel
        '
        Me.tlDel.Image = CType(resources.GetObject("tlDel.Image"), System.Drawing.Image)
        Me.tlDel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlDel.Name = "tlDel"
        Me.tlDel.Size = New System.Drawing.Size(33, 32)
        Me.tlDel.Text = "刪除"
        Me.tlDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'tlPrint
        '
        Me.tlPrint.Image = CType(resources.GetObject("tlPrint.Image"), System.Drawing.Image)
        Me.tlPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlPrint.Name = "tlPrint"
        Me.tlPrint.Size = New System.Drawing.Size(33, 32)
        Me.tlPrint.Text = "列印"
        Me.tlPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'tlImport
        '
        Me.tlImport.Image = CType(resources.GetObject("tlImport.Image"), System.Drawing.Image)
        Me.tlImport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlImport.Name = "tlImport"
        Me.tlImport.Size = New System.Drawing.Size(33, 32)
        Me.tlImport.Text = "匯入"
        Me.tlImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlExport
        '
        Me.tlExport.Image = CType(resources.GetObject("tlExport.Image"), System.Drawing.Image)
        Me.tlExport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlExport.Name = "tlExport"
        Me.tlExport.Size = New System.Drawing.Size(33, 32)
        Me.tlExport.Text = "匯出"
        Me.tlExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'tlRefresh
        '
        Me.tlRefresh.Image = CType(resources.GetObject("tlRefresh.Image"), System.Drawing.Image)
        Me.tlRefresh.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlRefresh.Name = "tlRefresh"
        Me.tlRefresh.Size = New System.Drawing.Size(33, 32)
        Me.tlRefresh.Text = "刷新"
        Me.tlRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'tlSave
        '
        Me.tlSave.Image = CType(resources.GetObject("tlSave.Image"), System.Drawing.Image)
        Me.tlSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlSave.Name = "tlSave"
        Me.tlSave.Size = New System.Drawing.Size(33, 32)
        Me.tlSave.Text = "存檔"
        Me.tlSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'tlExit
        '
        Me.tlExit.Image = CType(resources.GetObject("tlExit.Image"), System.Drawing.Image)
        Me.tlExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlExit.Name = "tlExit"
        Me.tlExit.Size = New System.Drawing.Size(33, 32)
        Me.tlExit.Text = "結束"
        Me.tlExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        Me.imgLst.Images.SetKeyName(4, "Find.png")
        '
        'frmBaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.sBar)
        Me.Controls.Add(Me.tlBar)
        Me.Name = "frmBaseForm"
        Me.Text = "frmBaseForm"
        Me.sBar.ResumeLayout(False)
        Me.sBar.PerformLayout()
        Me.tlBar.ResumeLayout(False)
        Me.tlBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents tlAddNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlBar As System.Windows.Forms.ToolStrip
    Protected WithEvents tlModify As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlSearch As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlDel As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlPrint As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlImport As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlExport As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlRefresh As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlSave As System.Windows.Forms.ToolStripButton
    Protected WithEvents tlExit As System.Windows.Forms.ToolStripButton
    Protected WithEvents sBar As System.Windows.Forms.StatusStrip
    Protected WithEvents sbNote As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents sbInfo As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents sbPro As System.Windows.Forms.ToolStripProgressBar
    Protected WithEvents sbVer As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents imgLst As System.Windows.Forms.ImageList
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
