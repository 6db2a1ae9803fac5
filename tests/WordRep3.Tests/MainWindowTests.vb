''' <summary>
''' The main window's jobs on a shown frmMain (a display is needed: xvfb-run).
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' This is the shared default settings object that the form's fields are bound to, so after a
    ''' form change it shows the new values, and Reset clears them between windows.
    ''' </summary>
    Private ReadOnly Settings As Global.WordRep3.My.MySettings = Global.WordRep3.My.MySettings.Default

    Private Function ShowMain() As frmMain
        Dim Form As New frmMain
        ' The form is shown so that its Load handler runs.
        Form.Show()
        Return Form
    End Function

    <Fact>
    Public Sub SavedParameters_OpenAgain_WithASwitchedOffTable()
        Dim Folder As String = ReplaceTests.NewFolder()
        Dim ParaFile As String = Path.Combine(Folder, "p.wr3")
        Using Form As frmMain = ShowMain()
            Form.AddTable(Path.Combine(Folder, "0.tbl"))
            ' A first save with 0.tbl is followed by a second save without it. Since only 1.tbl
            ' and 2.tbl come back, the second save replaced the table list.
            F_SavePara(ParaFile)
            Form.List_Table.SelectedIndex = 0
            Form.Button_Delete.PerformClick()
            Form.Radio_Folder.Checked = True
            Form.Text_InFile.Text = Path.Combine(Folder, "in")
            Form.Text_Extension.Text = "*.csv"
            Form.Text_OutFile.Text = Path.Combine(Folder, "out")
            Form.AddTable(Path.Combine(Folder, "1.tbl"))
            Form.AddTable(Path.Combine(Folder, "2.tbl"))
            ' Unchecking index 1 makes ItemCheck store 2.tbl with a leading "#".
            Form.List_Table.SetItemChecked(1, False)
            g_MultiLine = True
            F_SavePara(ParaFile)
        End Using
        ' Settings and g_MultiLine are cleared so that everything asserted after OpenPara comes
        ' from the file.
        Settings.Reset()
        g_MultiLine = False

        Using Form As frmMain = ShowMain()
            Form.OpenPara(ParaFile)
            Assert.True(Form.Radio_Folder.Checked)
            ' The input is read through the settings, which shows that the text box is bound to
            ' InFileName.
            Assert.Equal(Path.Combine(Folder, "in"), Settings.InFileName)
            Assert.Equal("*.csv", Form.Text_Extension.Text)
            Assert.Equal(Path.Combine(Folder, "out"), Form.Text_OutFile.Text)
            Assert.True(g_MultiLine)
            Assert.Equal({Path.Combine(Folder, "1.tbl"), "#" & Path.Combine(Folder, "2.tbl")}, g_TableFullName.ToArray())
            Assert.Equal({"1.tbl", "2.tbl"}, Form.List_Table.Items.Cast(Of String)())
            ' Only index 0 is checked, because the "#" saved on 2.tbl survived the save and
            ' reload.
            Assert.Equal({0}, Form.List_Table.CheckedIndices.Cast(Of Integer)())
        End Using
    End Sub

    <Fact>
    Public Sub WdrFile_Opens()
        Dim Folder As String = ReplaceTests.NewFolder()
        Dim ParaFile As String = Path.Combine(Folder, "p.wdr")
        ' Each .wdr line is a letter, a tab and a value. The test expects I, O, T and R to give
        ' input, output, multiline on and one table, with the X line not stopping the load.
        File.WriteAllText(ParaFile, "I" & vbTab & "in.txt" & vbLf & "O" & vbTab & "out.txt" & vbLf & "T" & vbTab & "True" & vbLf & "X" & vbTab & "?" & vbLf & "R" & vbTab & "a.tbl" & vbLf)
        ' With CheckFile off, the missing a.tbl still lands in the list.
        Settings.CheckFile = False
        Using Form As frmMain = ShowMain()
            Form.OpenPara(ParaFile)
            Assert.True(Form.Radio_File.Checked)
            Assert.Equal("in.txt", Form.Text_InFile.Text)
            Assert.Equal("out.txt", Settings.OutFileName)
            Assert.True(g_MultiLine)
            Assert.Equal({"a.tbl"}, Form.List_Table.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub TableList_StaysPairedWithFullNames_AndFeedsTheRecentTables()
        ReplaceTests.NewFolder()
        Using Form As frmMain = ShowMain()
            Form.AddTable("/t/a.tbl")
            Form.AddTable("/t/b.tbl")
            Form.AddTable("/t/c.tbl")
            Form.List_Table.SetItemChecked(2, False)
            Form.List_Table.SelectedIndex = 2
            Form.Button_Up.PerformClick()
            ' c was unchecked before Up, and its "#" moved with it to index 1, leaving indices 0
            ' and 2 checked.
            Assert.Equal({"/t/a.tbl", "#/t/c.tbl", "/t/b.tbl"}, g_TableFullName.ToArray())
            Assert.Equal({"a.tbl", "c.tbl", "b.tbl"}, Form.List_Table.Items.Cast(Of String)())
            Assert.Equal({0, 2}, Form.List_Table.CheckedIndices.Cast(Of Integer)())
            Form.List_Table.SelectedIndex = 0
            Form.Button_Down.PerformClick()
            Assert.Equal({"#/t/c.tbl", "/t/a.tbl", "/t/b.tbl"}, g_TableFullName.ToArray())
            ' After Down, a is selected at index 1, so Delete removes it and leaves #c and b.
            Form.Button_Delete.PerformClick()
            Assert.Equal({"#/t/c.tbl", "/t/b.tbl"}, g_TableFullName.ToArray())
            ' The recent tables were c, b, a after the three adds. Moving and deleting leave them
            ' unchanged, and they never carry the "#".
            Assert.Equal("/t/c.tbl", Settings.UsedFile1)
            Assert.Equal("/t/b.tbl", Settings.UsedFile2)
            Assert.Equal("/t/c.tbl", Form.Menu_UsedFile.DropDownItems(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnInput_NamesTheOutput()
        ' AutoNameSet and AddName are set before the window is shown, so the bound check box and
        ' text box start with them.
        Settings.AutoNameSet = True
        Settings.AddName = "_new"
        Using Form As frmMain = ShowMain()
            Form.Radio_File.Checked = True
            Form.SetInFile("/d/in.txt")
            Assert.Equal("/d/in_new.txt", Form.Text_OutFile.Text)
            Form.Radio_Folder.Checked = True
            Form.SetInFile("/d/in")
            ' The output is read through the settings, which shows that the text box is bound to
            ' OutFileName.
            Assert.Equal("/d/in_new", Settings.OutFileName)
        End Using
    End Sub
End Class
