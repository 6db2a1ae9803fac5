#Region " Imports "

Imports System.IO

#End Region

''' <summary>
''' The main window. Its fields are bound to My.Settings; the table list is paired by index with
''' g_TableFullName, whose entries carry a leading "#" while unchecked.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Load runs in a fixed order: section and key names first, then g_MultiLine and the other
    ''' parameters from My.Settings, then the command line, which may replace them. Only after that
    ''' are the controls filled or the batch run started.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ReadCommand2 fills both flags: cflg = 1 selects the windowless batch run, and any flg
        ' other than 1 lets ShowPara copy the loaded parameters into the controls.
        Dim flg As Short
        Dim cflg As Short
        Dim TempLog As String = ""
        Dim ErrMessage As String = ""
        'セクション・キー定義(ini の読み書きより先に)
        F_SetSectionKeyName()
        g_MultiLine = My.Settings.MultiLineCheck
        F_SetParaFromSettings()
        'コマンドラインの確認(パラメータファイル, /AUTO)
        F_GetTempFile(g_DefaultTempPath & "TempLog.text", TempLog)
        ReadCommand2(TempLog, flg, cflg)
        If cflg = 1 Then
            'バッチ処理: ウィンドウを出さずに置換して終了する
            If F_ExecuteReplace(Nothing, ErrMessage) = False Then
                ErrEnd(ErrMessage, TempLog, g_LogFIle)
            End If
            ' Exiting here ends the process before the window appears. The batch tests expect 0
            ' after a good run and 1 when the switches are out of order.
            System.Environment.Exit(ReturnVal)
        ElseIf flg <> 1 Then
            ShowPara()
        End If
        '使用置換表の読み込み
        For i As Integer = 1 To 5
            If CStr(My.Settings("UsedFile" & i)) <> "" Then
                g_UsedFileList.Add(My.Settings("UsedFile" & i))
            End If
        Next
        ShowUsedFile()

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Saving on close keeps the values bound to the window's fields and the UsedFile keys
        ' written by AddTable.
        My.Settings.Save()

    End Sub

    Private Sub Button_InFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_InFile.Click

        Dim InFile As String = SelectPath(New OpenFileDialog)
        If InFile <> "" Then
            SetInFile(InFile)
        End If

    End Sub

    Private Sub Button_OutFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OutFile.Click

        Dim OutFile As String = SelectPath(New SaveFileDialog)
        If OutFile <> "" Then
            Text_OutFile.Text = OutFile
        End If

    End Sub

    ''' <summary>
    ''' Asks for a file through Dialog in file mode, or for a folder in folder mode; "" when cancelled.
    ''' </summary>
    Private Function SelectPath(ByVal Dialog As FileDialog) As String
        ' SelectPath takes ownership of the caller's dialog and disposes it, along with the folder
        ' dialog, on every return path. The folder dialog is created even in file mode.
        Using Dialog
            Using Folder As New FolderBrowserDialog
                If Radio_File.Checked Then
                    If Dialog.ShowDialog(Me) = DialogResult.OK Then
                        Return Dialog.FileName
                    End If
                ElseIf Folder.ShowDialog(Me) = DialogResult.OK Then
                    Return Folder.SelectedPath
                End If
            End Using
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Sets the input; with AutoNameSet on, the output becomes the input's folder and name with
    ''' AddName before the extension (folder mode: the input folder's name plus AddName).
    ''' </summary>
    Friend Sub SetInFile(ByVal InFile As String)
        Text_InFile.Text = InFile
        If Check_AutoName.Checked Then
            If Radio_File.Checked Then
                ' For example, "/d/in.txt" with AddName "_new" becomes Path.Combine("/d",
                ' "in_new.txt") = "/d/in_new.txt". A relative input is placed in the current
                ' folder, because F_GetFolderPath returns a full path.
                Text_OutFile.Text = Path.Combine(F_GetFolderPath(InFile), Path.GetFileNameWithoutExtension(InFile) & Text_AddName.Text & F_GetFileExtension(InFile, True))
            Else
                ' The trailing separator is trimmed first, so "/d/in/" with "_new" gives
                ' "/d/in_new", not a name inside the input folder.
                Text_OutFile.Text = InFile.TrimEnd(Path.DirectorySeparatorChar) & Text_AddName.Text
            End If
        End If
    End Sub

    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click

        Using Dialog As New OpenFileDialog
            If Dialog.ShowDialog(Me) = DialogResult.OK Then
                AddTable(Dialog.FileName)
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Adds a checked table at the end of the list and on top of the recent tables.
    ''' </summary>
    Friend Sub AddTable(ByVal TableName As String)
        ' The full name must be added before the list item. Adding a checked item raises
        ' ItemCheck, which indexes g_TableFullName at the new position; the item is checked, so
        ' the name is stored without "#". The same table may be added more than once.
        g_TableFullName.Add(TableName)
        List_Table.Items.Add(F_GetFileName(TableName), True)
        ' Removing the name before inserting it at 0 moves a repeat to the top instead of listing
        ' it twice. An insert adds at most one entry, so dropping index 5 keeps the five newest.
        g_UsedFileList.Remove(TableName)
        g_UsedFileList.Insert(0, TableName)
        If g_UsedFileList.Count > 5 Then
            g_UsedFileList.RemoveAt(5)
        End If
        ' All five keys are rewritten, and slots past the count are set to "". With two recent
        ' tables, UsedFile3 to UsedFile5 become empty and Load skips them.
        For i As Integer = 1 To 5
            My.Settings("UsedFile" & i) = If(i <= g_UsedFileList.Count, g_UsedFileList(i - 1), "")
        Next
        ShowUsedFile()
    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click

        ' The full name is removed first, while SelectedIndex still points at the item; removing
        ' the item changes the selection. The recent tables keep the name.
        If List_Table.SelectedIndex >= 0 Then
            g_TableFullName.RemoveAt(List_Table.SelectedIndex)
            List_Table.Items.RemoveAt(List_Table.SelectedIndex)
        End If

    End Sub

    Private Sub Button_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Up.Click

        ' Up moves the selected table to the index above it and is ignored on the first row or
        ' with no selection; Down below stops at the last row the same way.
        If List_Table.SelectedIndex > 0 Then
            MoveTable(List_Table.SelectedIndex - 1)
        End If

    End Sub

    Private Sub Button_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Down.Click

        If List_Table.SelectedIndex >= 0 AndAlso List_Table.SelectedIndex < List_Table.Items.Count - 1 Then
            MoveTable(List_Table.SelectedIndex + 1)
        End If

    End Sub

    Private Sub MoveTable(ByVal Index As Integer)
        oldIndex = List_Table.SelectedIndex
        NewIndex = Index
        F_MoveRow(List_Table, oldIndex, NewIndex)
        ' F_MoveRow moves the names, not the check marks: they are shown again from g_TableFullName.
        ShowTable()
        ' ShowTable cleared the list and its selection, so the moved table is selected again and
        ' further clicks keep moving it. For example, a, b, #c with c selected becomes a, #c, b
        ' after Up.
        List_Table.SelectedIndex = NewIndex
    End Sub

    Private Sub List_Table_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles List_Table.ItemCheck

        ' ItemCheck fires before the state changes, so e.NewValue is read. TrimStart removes every
        ' leading "#", and at most one is added back, so repeated toggles never stack marks.
        Dim TableName As String = CStr(g_TableFullName(e.Index)).TrimStart("#"c)
        If e.NewValue = CheckState.Checked Then
            g_TableFullName(e.Index) = TableName
        Else
            g_TableFullName(e.Index) = "#" & TableName
        End If

    End Sub

    Private Sub ShowTable()
        ' Each item shows only the file name and is checked when its full name has no leading "#".
        List_Table.Items.Clear()
        ' By index: adding a checked item raises ItemCheck, which sets g_TableFullName(i) again.
        For i As Integer = 0 To g_TableFullName.Count - 1
            List_Table.Items.Add(F_GetFileName(g_TableFullName(i)), Not CStr(g_TableFullName(i)).StartsWith("#"))
        Next
    End Sub

    Private Sub ShowUsedFile()
        ' The menu is rebuilt on every call, so it follows the order of g_UsedFileList.
        Menu_UsedFile.DropDownItems.Clear()
        For Each TableName As String In g_UsedFileList
            Menu_UsedFile.DropDownItems.Add(TableName, Nothing, AddressOf Menu_UsedFileItem_Click)
        Next
    End Sub

    Private Sub Menu_UsedFileItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The item text is the full path added in ShowUsedFile, so the table goes back into the
        ' list and to the top of the recent tables.
        AddTable(CType(sender, ToolStripItem).Text)

    End Sub

    Private Sub Menu_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Open.Click

        Using Dialog As New OpenFileDialog
            Dialog.Filter = "パラメータファイル (*.wr3;*.wdr)|*.wr3;*.wdr"
            If Dialog.ShowDialog(Me) = DialogResult.OK Then
                OpenPara(Dialog.FileName)
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Opens a parameter file (.wdr by F_openpara, else F_LoadPara) in place of the window's values
    ''' and tables, and shows what was loaded.
    ''' </summary>
    Friend Sub OpenPara(ByVal FileName As String)
        ' The table list is cleared before loading, so the file replaces the window's tables
        ' instead of adding to them. The extension is compared in lower case, so ".WDR" also
        ' selects F_openpara.
        F_SetParaFromSettings()
        g_TableFullName.Clear()
        If LCase(F_GetFileExtension(FileName, True)) = ".wdr" Then
            F_openpara(FileName)
        Else
            F_LoadPara(FileName)
        End If
        ShowPara()
    End Sub

    Private Sub ShowPara()
        Radio_File.Checked = g_Radio_File
        Radio_Folder.Checked = Not g_Radio_File
        Text_InFile.Text = g_InFile
        Text_Extension.Text = g_InputExtension
        Text_OutFile.Text = g_OutFile
        ' The table list is rebuilt last, from the g_TableFullName that the file just filled.
        ShowTable()
    End Sub

    Private Sub Menu_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Save.Click

        Using Dialog As New SaveFileDialog
            Dialog.Filter = "パラメータファイル (*.wr3)|*.wr3"
            If Dialog.ShowDialog(Me) = DialogResult.OK Then
                ' Only .wr3 is offered for saving, while opening accepts both .wr3 and .wdr.
                F_SavePara(Dialog.FileName)
            End If
        End Using

    End Sub

    Private Sub Menu_HenkanSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_HenkanSet.Click

        Using Form As New frmHenkanSet
            Form.ShowDialog(Me)
        End Using

    End Sub

    Private Sub Menu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Exit.Click

        Me.Close()

    End Sub

    Private Sub Button_Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Execute.Click

        Dim ErrMessage As String = ""
        Dim Result As Boolean
        ' This is called before the run, as Load and OpenPara call it before they use the
        ' parameters.
        F_SetParaFromSettings()
        ' The progress window is passed to F_ExecuteReplace and disposed when the run returns, so
        ' it is closed before the result message appears.
        Using Progress As New frmProgress
            Progress.Show(Me)
            Result = F_ExecuteReplace(Progress, ErrMessage)
        End Using
        If Result Then
            MsgBox("置換が終了しました。", MsgBoxStyle.Information, g_AppliTitle)
        Else
            MsgBox(ErrMessage, MsgBoxStyle.Exclamation, g_AppliTitle)
        End If

    End Sub
End Class
