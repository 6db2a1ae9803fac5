<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHenkanSet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHenkanSet))
        Me.OkButton = New System.Windows.Forms.Button
        Me.CanselButton = New System.Windows.Forms.Button
        Me.Check_MultiLine = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(21, 48)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 3
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CanselButton
        '
        Me.CanselButton.Location = New System.Drawing.Point(102, 48)
        Me.CanselButton.Name = "CanselButton"
        Me.CanselButton.Size = New System.Drawing.Size(75, 23)
        Me.CanselButton.TabIndex = 4
        Me.CanselButton.Text = "キャンセル"
        Me.CanselButton.UseVisualStyleBackColor = True
        '
        'Check_MultiLine
        '
        Me.Check_MultiLine.AutoSize = True
        Me.Check_MultiLine.Checked = My.MySettings.Default.MultiLineCheck
        Me.Check_MultiLine.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "MultiLineCheck", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_MultiLine.Location = New System.Drawing.Point(21, 12)
        Me.Check_MultiLine.Name = "Check_MultiLine"
        Me.Check_MultiLine.Size = New System.Drawing.Size(84, 16)
        Me.Check_MultiLine.TabIndex = 0
        Me.Check_MultiLine.Text = "複数行対応"
        Me.Check_MultiLine.UseVisualStyleBackColor = True
        '
        'frmHenkanSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 83)
        Me.Controls.Add(Me.CanselButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Check_MultiLine)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(200, 117)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 117)
        Me.Name = "frmHenkanSet"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "変換設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Check_MultiLine As System.Windows.Forms.CheckBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CanselButton As System.Windows.Forms.Button
End Class
