<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu_File = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_UsedFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Menu_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Setting = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_HenkanSet = New System.Windows.Forms.ToolStripMenuItem
        Me.Group_In = New System.Windows.Forms.GroupBox
        Me.Radio_File = New System.Windows.Forms.RadioButton
        Me.Radio_Folder = New System.Windows.Forms.RadioButton
        Me.Text_InFile = New System.Windows.Forms.TextBox
        Me.Button_InFile = New System.Windows.Forms.Button
        Me.Label_Extension = New System.Windows.Forms.Label
        Me.Text_Extension = New System.Windows.Forms.TextBox
        Me.Group_Out = New System.Windows.Forms.GroupBox
        Me.Text_OutFile = New System.Windows.Forms.TextBox
        Me.Button_OutFile = New System.Windows.Forms.Button
        Me.Check_AutoName = New System.Windows.Forms.CheckBox
        Me.Text_AddName = New System.Windows.Forms.TextBox
        Me.Group_Table = New System.Windows.Forms.GroupBox
        Me.List_Table = New System.Windows.Forms.CheckedListBox
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_Up = New System.Windows.Forms.Button
        Me.Button_Down = New System.Windows.Forms.Button
        Me.Button_Execute = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.Group_In.SuspendLayout()
        Me.Group_Out.SuspendLayout()
        Me.Group_Table.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_File, Me.Menu_Setting})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(424, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_File
        '
        Me.Menu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Open, Me.Menu_Save, Me.Menu_UsedFile, Me.ToolStripSeparator1, Me.Menu_Exit})
        Me.Menu_File.Name = "Menu_File"
        Me.Menu_File.Text = "ファイル(&F)"
        '
        'Menu_Open
        '
        Me.Menu_Open.Name = "Menu_Open"
        Me.Menu_Open.Text = "パラメータを開く(&O)..."
        '
        'Menu_Save
        '
        Me.Menu_Save.Name = "Menu_Save"
        Me.Menu_Save.Text = "パラメータを保存(&S)..."
        '
        'Menu_UsedFile
        '
        Me.Menu_UsedFile.Name = "Menu_UsedFile"
        Me.Menu_UsedFile.Text = "最近使ったテーブル(&R)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'Menu_Exit
        '
        Me.Menu_Exit.Name = "Menu_Exit"
        Me.Menu_Exit.Text = "終了(&X)"
        '
        'Menu_Setting
        '
        Me.Menu_Setting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_HenkanSet})
        Me.Menu_Setting.Name = "Menu_Setting"
        Me.Menu_Setting.Text = "設定(&T)"
        '
        'Menu_HenkanSet
        '
        Me.Menu_HenkanSet.Name = "Menu_HenkanSet"
        Me.Menu_HenkanSet.Text = "変換設定(&H)..."
        '
        'Group_In
        '
        Me.Group_In.Controls.Add(Me.Radio_File)
        Me.Group_In.Controls.Add(Me.Radio_Folder)
        Me.Group_In.Controls.Add(Me.Text_InFile)
        Me.Group_In.Controls.Add(Me.Button_InFile)
        Me.Group_In.Controls.Add(Me.Label_Extension)
        Me.Group_In.Controls.Add(Me.Text_Extension)
        Me.Group_In.Location = New System.Drawing.Point(12, 32)
        Me.Group_In.Name = "Group_In"
        Me.Group_In.Size = New System.Drawing.Size(400, 100)
        Me.Group_In.TabIndex = 1
        Me.Group_In.Text = "入力"
        '
        'Radio_File
        '
        Me.Radio_File.AutoSize = True
        Me.Radio_File.Checked = My.MySettings.Default.CheckFile
        Me.Radio_File.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CheckFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Radio_File.Location = New System.Drawing.Point(12, 20)
        Me.Radio_File.Name = "Radio_File"
        Me.Radio_File.Size = New System.Drawing.Size(65, 16)
        Me.Radio_File.TabIndex = 2
        Me.Radio_File.TabStop = True
        Me.Radio_File.Text = "ファイル"
        Me.Radio_File.UseVisualStyleBackColor = True
        '
        'Radio_Folder
        '
        Me.Radio_Folder.AutoSize = True
        Me.Radio_Folder.Checked = Not My.MySettings.Default.CheckFile
        Me.Radio_Folder.Location = New System.Drawing.Point(90, 20)
        Me.Radio_Folder.Name = "Radio_Folder"
        Me.Radio_Folder.Size = New System.Drawing.Size(59, 16)
        Me.Radio_Folder.TabIndex = 3
        Me.Radio_Folder.Text = "フォルダ"
        Me.Radio_Folder.UseVisualStyleBackColor = True
        '
        'Text_InFile
        '
        Me.Text_InFile.Text = My.MySettings.Default.InFileName
        Me.Text_InFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "InFileName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_InFile.Location = New System.Drawing.Point(12, 44)
        Me.Text_InFile.Name = "Text_InFile"
        Me.Text_InFile.Size = New System.Drawing.Size(300, 19)
        Me.Text_InFile.TabIndex = 4
        '
        'Button_InFile
        '
        Me.Button_InFile.Location = New System.Drawing.Point(318, 42)
        Me.Button_InFile.Name = "Button_InFile"
        Me.Button_InFile.Size = New System.Drawing.Size(75, 23)
        Me.Button_InFile.TabIndex = 5
        Me.Button_InFile.Text = "参照..."
        Me.Button_InFile.UseVisualStyleBackColor = True
        '
        'Label_Extension
        '
        Me.Label_Extension.AutoSize = True
        Me.Label_Extension.Location = New System.Drawing.Point(12, 74)
        Me.Label_Extension.Name = "Label_Extension"
        Me.Label_Extension.Size = New System.Drawing.Size(53, 12)
        Me.Label_Extension.TabIndex = 6
        Me.Label_Extension.Text = "拡張子："
        '
        'Text_Extension
        '
        Me.Text_Extension.Text = My.MySettings.Default.Extension
        Me.Text_Extension.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Extension", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Extension.Location = New System.Drawing.Point(70, 71)
        Me.Text_Extension.Name = "Text_Extension"
        Me.Text_Extension.Size = New System.Drawing.Size(80, 19)
        Me.Text_Extension.TabIndex = 7
        '
        'Group_Out
        '
        Me.Group_Out.Controls.Add(Me.Text_OutFile)
        Me.Group_Out.Controls.Add(Me.Button_OutFile)
        Me.Group_Out.Controls.Add(Me.Check_AutoName)
        Me.Group_Out.Controls.Add(Me.Text_AddName)
        Me.Group_Out.Location = New System.Drawing.Point(12, 140)
        Me.Group_Out.Name = "Group_Out"
        Me.Group_Out.Size = New System.Drawing.Size(400, 80)
        Me.Group_Out.TabIndex = 8
        Me.Group_Out.Text = "出力"
        '
        'Text_OutFile
        '
        Me.Text_OutFile.Text = My.MySettings.Default.OutFileName
        Me.Text_OutFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "OutFileName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_OutFile.Location = New System.Drawing.Point(12, 20)
        Me.Text_OutFile.Name = "Text_OutFile"
        Me.Text_OutFile.Size = New System.Drawing.Size(300, 19)
        Me.Text_OutFile.TabIndex = 9
        '
        'Button_OutFile
        '
        Me.Button_OutFile.Location = New System.Drawing.Point(318, 18)
        Me.Button_OutFile.Name = "Button_OutFile"
        Me.Button_OutFile.Size = New System.Drawing.Size(75, 23)
        Me.Button_OutFile.TabIndex = 10
        Me.Button_OutFile.Text = "参照..."
        Me.Button_OutFile.UseVisualStyleBackColor = True
        '
        'Check_AutoName
        '
        Me.Check_AutoName.AutoSize = True
        Me.Check_AutoName.Checked = My.MySettings.Default.AutoNameSet
        Me.Check_AutoName.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "AutoNameSet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_AutoName.Location = New System.Drawing.Point(12, 50)
        Me.Check_AutoName.Name = "Check_AutoName"
        Me.Check_AutoName.Size = New System.Drawing.Size(132, 16)
        Me.Check_AutoName.TabIndex = 11
        Me.Check_AutoName.Text = "自動設定　追加文字："
        Me.Check_AutoName.UseVisualStyleBackColor = True
        '
        'Text_AddName
        '
        Me.Text_AddName.Text = My.MySettings.Default.AddName
        Me.Text_AddName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "AddName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_AddName.Location = New System.Drawing.Point(150, 48)
        Me.Text_AddName.Name = "Text_AddName"
        Me.Text_AddName.Size = New System.Drawing.Size(100, 19)
        Me.Text_AddName.TabIndex = 12
        '
        'Group_Table
        '
        Me.Group_Table.Controls.Add(Me.List_Table)
        Me.Group_Table.Controls.Add(Me.Button_Add)
        Me.Group_Table.Controls.Add(Me.Button_Delete)
        Me.Group_Table.Controls.Add(Me.Button_Up)
        Me.Group_Table.Controls.Add(Me.Button_Down)
        Me.Group_Table.Location = New System.Drawing.Point(12, 228)
        Me.Group_Table.Name = "Group_Table"
        Me.Group_Table.Size = New System.Drawing.Size(400, 150)
        Me.Group_Table.TabIndex = 13
        Me.Group_Table.Text = "変換テーブル"
        '
        'List_Table
        '
        Me.List_Table.FormattingEnabled = True
        Me.List_Table.Location = New System.Drawing.Point(12, 20)
        Me.List_Table.Name = "List_Table"
        Me.List_Table.Size = New System.Drawing.Size(300, 116)
        Me.List_Table.TabIndex = 14
        '
        'Button_Add
        '
        Me.Button_Add.Location = New System.Drawing.Point(318, 18)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(75, 23)
        Me.Button_Add.TabIndex = 15
        Me.Button_Add.Text = "追加..."
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(318, 47)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(75, 23)
        Me.Button_Delete.TabIndex = 16
        Me.Button_Delete.Text = "削除"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Button_Up
        '
        Me.Button_Up.Location = New System.Drawing.Point(318, 76)
        Me.Button_Up.Name = "Button_Up"
        Me.Button_Up.Size = New System.Drawing.Size(75, 23)
        Me.Button_Up.TabIndex = 17
        Me.Button_Up.Text = "上へ"
        Me.Button_Up.UseVisualStyleBackColor = True
        '
        'Button_Down
        '
        Me.Button_Down.Location = New System.Drawing.Point(318, 105)
        Me.Button_Down.Name = "Button_Down"
        Me.Button_Down.Size = New System.Drawing.Size(75, 23)
        Me.Button_Down.TabIndex = 18
        Me.Button_Down.Text = "下へ"
        Me.Button_Down.UseVisualStyleBackColor = True
        '
        'Button_Execute
        '
        Me.Button_Execute.Location = New System.Drawing.Point(337, 386)
        Me.Button_Execute.Name = "Button_Execute"
        Me.Button_Execute.Size = New System.Drawing.Size(75, 23)
        Me.Button_Execute.TabIndex = 19
        Me.Button_Execute.Text = "実行"
        Me.Button_Execute.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 421)
        Me.Controls.Add(Me.Button_Execute)
        Me.Controls.Add(Me.Group_Table)
        Me.Controls.Add(Me.Group_Out)
        Me.Controls.Add(Me.Group_In)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "WordReplacer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Group_In.ResumeLayout(False)
        Me.Group_In.PerformLayout()
        Me.Group_Out.ResumeLayout(False)
        Me.Group_Out.PerformLayout()
        Me.Group_Table.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_UsedFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Setting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_HenkanSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Group_In As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_File As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Folder As System.Windows.Forms.RadioButton
    Friend WithEvents Text_InFile As System.Windows.Forms.TextBox
    Friend WithEvents Button_InFile As System.Windows.Forms.Button
    Friend WithEvents Label_Extension As System.Windows.Forms.Label
    Friend WithEvents Text_Extension As System.Windows.Forms.TextBox
    Friend WithEvents Group_Out As System.Windows.Forms.GroupBox
    Friend WithEvents Text_OutFile As System.Windows.Forms.TextBox
    Friend WithEvents Button_OutFile As System.Windows.Forms.Button
    Friend WithEvents Check_AutoName As System.Windows.Forms.CheckBox
    Friend WithEvents Text_AddName As System.Windows.Forms.TextBox
    Friend WithEvents Group_Table As System.Windows.Forms.GroupBox
    Friend WithEvents List_Table As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Up As System.Windows.Forms.Button
    Friend WithEvents Button_Down As System.Windows.Forms.Button
    Friend WithEvents Button_Execute As System.Windows.Forms.Button
End Class
