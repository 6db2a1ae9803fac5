''' <summary>
''' The command-line start: the built WordRep3.exe run under mono as a process.
''' </summary>
Public Class BatchTests

    ''' <summary>
    ''' The exe runs in the test's folder, so relative names such as p.wr3 and in.txt resolve there.
    ''' The run must finish within 30 seconds before its exit code is returned.
    ''' </summary>
    Private Function Run(ByVal Folder As String, ByVal Arguments As String) As Integer
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WordRep3.exe") & """ " & Arguments)
        Info.WorkingDirectory = Folder
        Info.UseShellExecute = False
        Using Program As Process = Process.Start(Info)
            Assert.True(Program.WaitForExit(30000))
            Return Program.ExitCode
        End Using
    End Function

    Private Function NewParaFile(ByVal Folder As String) As String
        ' The table holds one rule: the pattern "b", a tab, and "X".
        File.WriteAllText(Path.Combine(Folder, "t.tbl"), "b" & vbTab & "X" & vbLf)
        ' The parameter file names none.txt for both input and output, so a correct result proves
        ' that /I: and /O: override it.
        File.WriteAllText(Path.Combine(Folder, "p.wr3"), String.Join(vbLf, "[COMMON]", "Version=5.0", "[INOUTFILE]",
            "Radio_File=True", "InFile=none.txt", "OutFile=none.txt", "TableMax=1", "[TableFileNo1]", "TableName=" & Path.Combine(Folder, "t.tbl")))
        Return Path.Combine(Folder, "p.wr3")
    End Function

    <Fact>
    Public Sub Auto_ReplacesWithTheSwitchesFiles_AndExitsZero()
        Dim Folder As String = ReplaceTests.NewFolder()
        NewParaFile(Folder)
        File.WriteAllText(Path.Combine(Folder, "in.txt"), "abc")

        Assert.Equal(0, Run(Folder, "/AUTO p.wr3 /I:in.txt /O:out.txt /L:log.txt"))
        ' "abc" with b replaced by X gives "aXc".
        Assert.Equal("aXc", File.ReadAllText(Path.Combine(Folder, "out.txt")))
    End Sub

    <Fact>
    Public Sub Auto_SwitchesOutOfOrder_ExitOne_WithTheMessageInTheLog()
        Dim Folder As String = ReplaceTests.NewFolder()
        NewParaFile(Folder)

        ' /L: placed before /I: is rejected. The run exits 1, and the format error is written to
        ' the log named by /L:.
        Assert.Equal(1, Run(Folder, "/AUTO p.wr3 /L:log.txt /I:in.txt"))
        Assert.Contains("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。", File.ReadAllText(Path.Combine(Folder, "log.txt")))
    End Sub
End Class
