<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The execute job: F_ExecuteReplace as the main window and the batch run call it, through
''' F_ReplaceExecution, the encodings and perl.
''' </summary>
Public Class ReplaceTests
    Private Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding(932)
    Private Shared ReadOnly Utf8 As New UTF8Encoding(False)

    ''' <summary>A new empty folder, and the globals of a run set to file mode with no tables.</summary>
    Friend Shared Function NewFolder() As String
        ' Each test gets its own folder under the temp path. The globals are reset here because
        ' all tests share them, which is also why the assembly attribute turns parallel runs off.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "WordRep3Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        F_SetSectionKeyName()
        g_TableFullName.Clear()
        g_Radio_File = True
        g_MultiLine = False
        Return Folder
    End Function

    <Fact>
    Public Sub FolderMode_CheckedTablesInOrder_KeepEachFilesEncoding()
        Dim Folder As String = NewFolder()
        Dim InFolder As String = Path.Combine(Folder, "in")
        Directory.CreateDirectory(InFolder)
        File.WriteAllText(Path.Combine(InFolder, "sjis.txt"), "日本語 abc" & vbLf, ShiftJis)
        File.WriteAllText(Path.Combine(InFolder, "utf8.txt"), "日本語 abc" & vbLf, Utf8)
        File.WriteAllText(Path.Combine(InFolder, "skip.dat"), "abc", Utf8)
        ' 1.tbl is saved in Shift_JIS and turns abc into def. off.tbl is unchecked and would
        ' otherwise turn 日本語 into x. 2.tbl's lookahead matches only after 1.tbl has run, which
        ' proves order and skipping.
        File.WriteAllText(Path.Combine(Folder, "1.tbl"), "abc" & vbTab & "def" & vbLf, ShiftJis)
        File.WriteAllText(Path.Combine(Folder, "off.tbl"), "日本語" & vbTab & "x" & vbLf, Utf8)
        File.WriteAllText(Path.Combine(Folder, "2.tbl"), "^日本語 (?=def)" & vbTab & "変換：" & vbLf, Utf8)
        g_TableFullName.AddRange({Path.Combine(Folder, "1.tbl"), "#" & Path.Combine(Folder, "off.tbl"), Path.Combine(Folder, "2.tbl")})
        g_Radio_File = False
        g_InFile = InFolder
        g_InputExtension = "*.txt"
        g_OutFile = Path.Combine(Folder, "out")
        Dim ErrMessage As String = ""

        ' skip.dat does not match "*.txt", so no output is written for it.
        Assert.True(F_ExecuteReplace(Nothing, ErrMessage), ErrMessage)

        ' Both outputs hold the same replaced text, but each keeps the byte encoding of its own
        ' input.
        Assert.Equal(ShiftJis.GetBytes("変換：def" & vbLf), File.ReadAllBytes(Path.Combine(Folder, "out", "sjis.txt")))
        Assert.Equal(Utf8.GetBytes("変換：def" & vbLf), File.ReadAllBytes(Path.Combine(Folder, "out", "utf8.txt")))
        Assert.False(File.Exists(Path.Combine(Folder, "out", "skip.dat")))
    End Sub

    <Fact>
    Public Sub MultiLine_LetsAPatternSpanLineEnds()
        Dim Folder As String = NewFolder()
        g_InFile = Path.Combine(Folder, "in.txt")
        g_OutFile = Path.Combine(Folder, "out.txt")
        File.WriteAllText(g_InFile, "a" & vbLf & "b" & vbLf)
        ' Line by line, "a\nb" never matches within the single line "a\n", while "^b" turns the
        ' second line into Y. With multiline on, the whole text "a\nb\n" becomes "X\n", and "^b"
        ' then finds nothing.
        File.WriteAllText(Path.Combine(Folder, "t.tbl"), "a\nb" & vbTab & "X" & vbLf & "^b" & vbTab & "Y" & vbLf)
        g_TableFullName.Add(Path.Combine(Folder, "t.tbl"))
        Dim ErrMessage As String = ""

        Assert.True(F_ExecuteReplace(Nothing, ErrMessage), ErrMessage)
        Assert.Equal("a" & vbLf & "Y" & vbLf, File.ReadAllText(g_OutFile))

        g_MultiLine = True
        ' The old output is deleted so the second assertion cannot read the first run's result.
        File.Delete(g_OutFile)
        Assert.True(F_ExecuteReplace(Nothing, ErrMessage), ErrMessage)
        Assert.Equal("X" & vbLf, File.ReadAllText(g_OutFile))
    End Sub

    <Fact>
    Public Sub PerlFailure_NamesTheFile_AndLeavesTheOldOutput()
        Dim Folder As String = NewFolder()
        g_InFile = Path.Combine(Folder, "in.txt")
        g_OutFile = Path.Combine(Folder, "out.txt")
        File.WriteAllText(g_InFile, "abc")
        File.WriteAllText(g_OutFile, "old")
        ' "(" is not a valid pattern, so perl fails while compiling the rule.
        File.WriteAllText(Path.Combine(Folder, "bad.tbl"), "(" & vbTab & "x")
        g_TableFullName.Add(Path.Combine(Folder, "bad.tbl"))
        Dim ErrMessage As String = ""

        Assert.False(F_ExecuteReplace(Nothing, ErrMessage))
        Assert.StartsWith("▲エラー", ErrMessage)
        Assert.Contains(g_InFile, ErrMessage)
        ' The failed run left the earlier output untouched.
        Assert.Equal("old", File.ReadAllText(g_OutFile))
    End Sub
End Class
