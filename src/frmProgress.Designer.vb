<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgress))
        Me.Label_TableName = New System.Windows.Forms.Label
        Me.Label_InFile = New System.Windows.Forms.Label
        Me.ProgBar = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'Label_TableName
        '
        Me.Label_TableName.AutoSize = True
        Me.Label_TableName.Location = New System.Drawing.Point(10, 9)
        Me.Label_TableName.Name = "Label_TableName"
        Me.Label_TableName.Size = New System.Drawing.Size(73, 12)
        Me.Label_TableName.TabIndex = 0
        Me.Label_TableName.Text = "変換テーブル："
        '
        'Label_InFile
        '
        Me.Label_InFile.AutoSize = True
        Me.Label_InFile.Location = New System.Drawing.Point(10, 32)
        Me.Label_InFile.Name = "Label_InFile"
        Me.Label_InFile.Size = New System.Drawing.Size(69, 12)
        Me.Label_InFile.TabIndex = 1
        Me.Label_InFile.Text = "入力ファイル："
        '
        'ProgBar
        '
        Me.ProgBar.Location = New System.Drawing.Point(12, 57)
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(209, 23)
        Me.ProgBar.TabIndex = 2
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(237, 92)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgBar)
        Me.Controls.Add(Me.Label_InFile)
        Me.Controls.Add(Me.Label_TableName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(245, 126)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(245, 126)
        Me.Name = "frmProgress"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "処理中"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_TableName As System.Windows.Forms.Label
    Friend WithEvents Label_InFile As System.Windows.Forms.Label
    Friend WithEvents ProgBar As System.Windows.Forms.ProgressBar
End Class
