Module mdlProcess
    ''' <summary>
    ''' Moves one entry and shifts the ones between, so Items and g_TableFullName stay paired by
    ''' index; e.g. moving 3 to 1 shifts 1 and 2 down one place.
    ''' </summary>
    Public Sub F_MoveRow(ByRef list As CheckedListBox, ByVal Oldrow As Integer, ByVal Newrow As Integer)

        If Oldrow = Newrow Then Exit Sub
        Dim i As Integer
        Dim ItemText As String
        Dim FullName As String
        ' Kept first, since the shift overwrites position Oldrow.
        ItemText = CStr(list.Items(Oldrow))
        FullName = CStr(g_TableFullName(Oldrow))
        If Oldrow > Newrow Then
            For i = Oldrow To Newrow + 1 Step -1
                list.Items(i) = list.Items(i - 1)
                g_TableFullName(i) = g_TableFullName(i - 1)
            Next
        Else
            For i = Oldrow To Newrow - 1
                list.Items(i) = list.Items(i + 1)
                g_TableFullName(i) = g_TableFullName(i + 1)
            Next
        End If
        list.Items(Newrow) = ItemText
        g_TableFullName(Newrow) = FullName
    End Sub
    ''' <summary>
    ''' Runs every checked table in list order on the input (g_InFile) into the output (g_OutFile),
    ''' each later table on the output the one before left. In folder mode each file of the input
    ''' folder matching g_InputExtension goes to the same name in the output folder. Progress, when
    ''' given, shows the table and the file. Returns False with ErrMessage naming the failed file.
    ''' </summary>
    Public Function F_ExecuteReplace(ByVal Progress As frmProgress, ByRef ErrMessage As String) As Boolean
        Dim InFiles As New ArrayList
        Dim SourceFile As String
        Dim OutFile As String = g_OutFile
        Try
            If g_Radio_File Then
                InFiles.Add(g_InFile)
            Else
                InFiles.AddRange(System.IO.Directory.GetFiles(g_InFile, g_InputExtension))
            End If
            For Each InFile As String In InFiles
                If Not g_Radio_File Then
                    OutFile = System.IO.Path.Combine(g_OutFile, F_GetFileName(InFile))
                End If
                SourceFile = InFile
                For Each TableName As String In g_TableFullName
                    If Left(TableName, 1) <> "#" Then
                        If Progress IsNot Nothing Then
                            Progress.Label_TableName.Text = "変換テーブル：" & F_GetFileName(TableName)
                            Progress.Label_InFile.Text = "入力ファイル：" & F_GetFileName(InFile)
                            Progress.Refresh()
                            Progress.ViewProgBar()
                        End If
                        If F_ReplaceExecution(SourceFile, OutFile, TableName, g_MultiLine) = False Then
                            ErrMessage = "▲エラー" & vbTab & "「" & InFile & "」の置換に失敗しました。"
                            Return False
                        End If
                        SourceFile = OutFile
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            ErrMessage = "▲エラー" & vbTab & ex.Message
            Return False
        End Try
    End Function
End Module
