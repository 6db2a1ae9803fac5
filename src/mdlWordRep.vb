' Holds the shared settings of the word-replacement tool and drives one run: command-line parsing
' loads a parameter file and fills the input, output and log paths, and F_ReplaceExecution
' replaces text in one input file using one replacement table. The replacement step converts the
' input and the table to encoding code 2 in uniquely named temporary files. It then runs the Perl
' step through mdlOptionCommon and writes the result to the output path, either in code 2 or
' converted to code 1, depending on the input's original encoding. In automatic mode every
' command-line error goes through ErrEnd, which logs the error and ends the process with exit code
' 1. The /I:, /O: and /L: options are assigned after the parameter file is loaded, so in this
' module they are the last writers of g_InFile, g_OutFile and g_LogFIle.
#Region " Imports "

Imports System.IO

#End Region

Module mdlWordRep

#Region " 変数の宣言 "
    '
    'メニューコマンドカウント用
    Public ReturnVal As Integer = 0
    '
    Public oldIndex As Integer
    Public NewIndex As Integer
    '
    Public Structure T_ParaName
        ''' <summary>
        ''' Each field holds a literal section or key name for the ini file. All fields stay Nothing
        ''' until F_SetSectionKeyName assigns them, so that routine must run before any ini read or
        ''' write that goes through g_IniParaName.
        ''' </summary>
        Dim Sect_COMMON As String             '[COMMON]
        Dim Key_Version As String             'バージョン
        Dim Key_PerlEngine As String          'Perl エンジン
        '
        Dim Sect_InOutFile As String          '[INOUTFILE]
        Dim Key_Radio_File As String          'ファイルオプションの設定
        '
        Dim Key_Extension As String           '拡張子
        Dim Key_InFile As String              'Inputファイル名
        Dim Key_OutFile As String             'Outputファイル名
        '
        Dim Key_MultiLine As String           '複数行にマッチ
        Dim Key_PerlVer As String             'PerlVer
        '
        Dim Key_TableMax As String            'ReplaceTable MaxNo
        '
        Dim Sect_TableFileNo As String        '[TABLEFILENO] 
        '
        Dim Key_TableUsed As String           '使用ファイル
        Dim Key_TableName As String           'ReplaceTable File 
    End Structure

    ''' <summary>
    ''' This is the one shared instance of the name table, and F_SetSectionKeyName fills it in
    ''' place.
    ''' </summary>
    Public g_IniParaName As T_ParaName
    '
    Public g_IniFileName As String = Application.StartupPath & "\wordrep3.ini"
    ''' <summary>
    ''' ReadCommand and ReadCommand2 set this from a /L: option. ErrEnd copies the temporary log
    ''' here only when the value is non-empty, so with no log path the error text stays in the
    ''' temporary log alone.
    ''' </summary>
    Public g_LogFIle As String
    '
    Public g_InFile As String                 'ファイル置換元
    ''' <summary>
    ''' Set from a /O: command-line option by stripping its three-character prefix; g_InFile is
    ''' filled the same way from /I:.
    ''' </summary>
    Public g_OutFile As String                'ファイル置換後
    Public g_InputExtension As String
    ''' <summary>
    ''' The extension is stored without the dot, while the command-line checks compare against
    ''' ".wr3" with the dot included.
    ''' </summary>
    Public g_Extension As String = "wr3"      'パラメータファイルの拡張子
    Public g_tmpNativeFolder As String = "WordRep" '一時フォルダ名用
    '
    Public g_MultiLine As Boolean             '複数行にマッチオプション
    Public g_PerlVer As String                'PerlVer
    Public g_PerlPath As String = ""

    Public g_AppliTitle As String = "WordReplacer" 'アプリケーションタイトル
    Public g_OutNameAuto As Boolean = True         '出力ファイル名（既定値）オプション 
    Public g_OutNameAddChar As String = "_変換後"  '出力ファイル名（追加文字）
    '
    Public g_TableFullName As New ArrayList '置換表フルパス
    ''' <summary>
    ''' Both lists are created when the module is first used and are shared by every caller, so
    ''' entries persist for the life of the process unless some caller clears them.
    ''' </summary>
    Public g_UsedFileList As New ArrayList  '使用置換表Fulパス
    Public g_UsedName1 As String = "" '使用置換表
    Public g_UsedName2 As String = "" '使用置換表
    Public g_UsedName3 As String = "" '使用置換表
    Public g_UsedName4 As String = "" '使用置換表
    Public g_UsedName5 As String = "" '使用置換表
    '
    Public g_Radio_File As Boolean
    '
#End Region

    ''' <summary>
    ''' Assigns the fixed section and key strings to g_IniParaName. Calling it again only reassigns
    ''' the same values, so repeated calls are harmless.
    ''' </summary>
    Public Sub F_SetSectionKeyName()
        'セクション・キー定義
        'COMMON
        g_IniParaName.Sect_COMMON = "COMMON"
        g_IniParaName.Key_Version = "Version"
        g_IniParaName.Sect_InOutFile = "INOUTFILE"
        g_IniParaName.Key_Radio_File = "Radio_File"
        g_IniParaName.Key_Extension = "Extension"
        g_IniParaName.Key_InFile = "InFile"
        g_IniParaName.Key_OutFile = "OutFile"
        g_IniParaName.Key_MultiLine = "MultiLine"
        g_IniParaName.Key_PerlVer = "PerlVer"
        g_IniParaName.Key_TableMax = "TableMax"
        g_IniParaName.Sect_TableFileNo = "TableFileNo"
        g_IniParaName.Key_TableUsed = "TableUsed"
        g_IniParaName.Key_TableName = "TableName"
    End Sub

    ''' <summary>
    ''' Runs one replacement and returns True on success. It returns False in three cases: the
    ''' existing output file cannot be deleted, the output folder cannot be prepared, or the Perl
    ''' step fails. Any exception inside the Try block also gives False, with the temporary files
    ''' removed. Conversion errors reported through ErrMessage are not checked, so only the Perl
    ''' step's result and exceptions decide failure.
    ''' </summary>
    Public Function F_ReplaceExecution(ByVal InFileName As String, ByVal OutFileName As String, ByVal TableName As String, ByVal MultiLine As Boolean) As Boolean
        '
        Dim ErrMessage As String = ""
        Dim CodeNum As Integer
        '
        '出力ファイル名のワークファイル用
        Dim TempInFile As String = ""                     'InFile
        Dim TempOutFile As String = ""                    'Outfile
        Dim TempTableFile As String = ""                  'Tablefile
        '
        'Outファイル名ワーク作成用
        Dim TempOutFileName As String
        '一時ワーク用フォルダ
        Dim TempFolder As String = ""
        '
        TempOutFileName = ""
        '一時ワーク用フォルダの取得,作成
        mdlOptionCommon.F_GetTempFolder(mdlOptionCommon.g_DefaultTempPath, TempFolder)
        '
        ' *置換後のOutFileが存在している場合は置換後のOutFileのバックアップを取る
        If mdlOptionCommon.F_ExistFile(OutFileName, True) = True Then
            'バックアップのファイル名
            TempOutFileName = TempFolder & mdlOptionCommon.F_GetFileName(OutFileName)
            ' The existing output is copied aside, deleted and then copied back. Deleting it
            ' proves the file can be removed before any temporary files are made. The copy-back
            ' leaves the old content in place until the final write overwrites it.
            mdlOptionCommon.F_CopyFile(OutFileName, TempOutFileName, True)
            ' バックアップのファイルが出来たOutFile を削除                               
            If mdlOptionCommon.F_DeleteFile(OutFileName, True) = False Then
                ' Failure here happens before any temporary file exists, so there is nothing to
                ' clean up.
                Return False
            End If
            '
            mdlOptionCommon.F_CopyFile(TempOutFileName, OutFileName, True)
            ' *置換後のOutFileが存在していない場合
        Else
            'OutFileを作成する
            If MakeText(OutFileName) = False Then
                ' MakeText creates any missing folders for the output path and an empty file. The
                ' file is deleted again straight after, so only the folder chain remains for the
                ' final copy or conversion to write into.
                Return False
            End If
            ' 元々あったOutFileを削除
            mdlOptionCommon.F_DeleteFile(OutFileName, True)
        End If
        '
        Try
            '下記一時ファイルをマルチ・ユーザーの環境でも確実に作成する為、
            'ファイル名をユニークなものにする
            mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempInFile.text", TempInFile)
            ' F_GetTempFile derives a unique name from each base name under g_DefaultTempPath.
            ' This lets two runs at once avoid overwriting each other's working files.
            mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempOutFile.text", TempOutFile)
            mdlOptionCommon.F_GetTempFile(mdlOptionCommon.g_DefaultTempPath & "TempTableFile.text", TempTableFile)
            'Inファイルのエンコード判定を行い文字コードをUnicodeに統一する
            'Inファイルの文字コードの判定
            mdlOptionCommon.F_CodeConvert(InFileName, TempInFile, 2, True, ErrMessage)
            '
            'Tableファイルのエンコード判定を行い文字コードをUnicodeに統一する
            'Tableファイルの文字コードの判定
            mdlOptionCommon.F_CodeConvert(TableName, TempTableFile, 2, True, ErrMessage)
            '
            'Perl実行
            If mdlOptionCommon.F_WordRepExecutePerl(TempInFile, TempOutFile, TempTableFile, MultiLine, ErrMessage) = False Then
                '作成した一時ファイルをすべて削除
                mdlOptionCommon.F_DeleteFile(TempInFile, True)
                ' Deletion of all three temporary files on a Perl failure must happen here,
                ' because the function returns before the shared cleanup below.
                mdlOptionCommon.F_DeleteFile(TempOutFile, True)
                mdlOptionCommon.F_DeleteFile(TempTableFile, True)
                Return False
            End If
            '
            'InFileの文字コードの判定
            ' The encoding is read from the original input, not the temporary copy, because the
            ' copy has already been converted to code 2.
            mdlOptionCommon.F_GetFileEncodeNo(InFileName, CodeNum, ErrMessage)
            '
            'Encodeが一致している場合
            If CodeNum = 2 Then
                ' Example: an input detected as code 2 was already in the Perl step's encoding, so
                ' the result is copied unchanged. Any other detected code, whatever its value,
                ' leads to the branch below, which always converts to code 1 rather than back to
                ' the detected code.
                mdlOptionCommon.F_CopyFile(TempOutFile, OutFileName, True)
            Else
                mdlOptionCommon.F_CodeConvert(TempOutFile, OutFileName, 1, True, ErrMessage)
            End If
            '
            '作成した一時ファイルをすべて削除
            mdlOptionCommon.F_DeleteFile(TempInFile, True)
            ' On success TempOutFile can only be deleted after it has been copied or converted to
            ' OutFileName. Moving this cleanup above the copy or conversion would lose the result.
            mdlOptionCommon.F_DeleteFile(TempOutFile, True)
            ' Temporary files are removed on success here, after a Perl failure above, and in the
            ' Catch block on an exception.
            mdlOptionCommon.F_DeleteFile(TempTableFile, True)
            '
            Return True
            '
        Catch ex As Exception
            '
            '作成した一時ファイルをすべて削除
            mdlOptionCommon.F_DeleteFile(TempInFile, True)
            ' The cleanup is repeated here because an exception skips the success-path deletions
            ' above.
            mdlOptionCommon.F_DeleteFile(TempOutFile, True)
            mdlOptionCommon.F_DeleteFile(TempTableFile, True)
            '
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Never returns to its caller. It appends the message and a timestamp to TempLog, copies
    ''' TempLog to LogFile when one is named, and ends the process with exit code 1. Every ErrEnd
    ''' call in the command-line parsers therefore stops parsing at that point.
    ''' </summary>
    Public Sub ErrEnd(ByVal ErrMessage As String, ByVal TempLog As String, ByVal LogFile As String)
        'ログ制御
        'Log手続きの呼び出し
        mdlOptionCommon.F_WriteFile(TempLog, ErrMessage)
        'TempLog -> Logファイルへコピー
        mdlOptionCommon.F_WriteFile(TempLog, Today & " " & TimeOfDay)
        '9-27/95 EX-51
        If LogFile <> "" Then
            ' The log file name is read by the caller when ErrEnd is called. A /L: option that has
            ' not been parsed yet does not take effect for an earlier error.
            CopyLog(TempLog, LogFile)
        End If
        '
        ReturnVal = 1
        ' プログラムを終了する
        System.Environment.Exit(ReturnVal)
    End Sub

    ''' <summary>
    ''' Returns False without creating anything when the drive is missing or the path has no folder
    ''' part, for example a bare "out.txt". Otherwise it creates any missing folders and an empty
    ''' file, then returns True.
    ''' </summary>
    Public Function MakeText(ByVal Filename As String) As Boolean
        Dim DataPath As String = ""
        '
        If mdlOptionCommon.F_GetDriveExistence(Filename) = False Then
            Return False
        End If
        '
        'ファイルのフォルダ名を取得
        DataPath = mdlOptionCommon.F_GetFolderPath(Filename)
        '
        If DataPath <> "" Then
            If mdlOptionCommon.F_ExistDirectory(DataPath) = False Then
                ' Directory.CreateDirectory builds every missing level, so a path such as a\b\c
                ' works even when only a exists.
                Directory.CreateDirectory(DataPath)
            End If
        Else
            Return False
        End If
        '
        'ファイルを生成
        Dim fs As FileStream = File.Create(Filename)
        ' File.Create truncates an existing file to zero length. Closing the stream at once
        ' releases the handle so callers can delete or copy over the file.
        fs.Close()
        '
        Return True
        '
    End Function

    ''' <summary>
    ''' MakeText's result is ignored here. When the log's folder cannot be made, the copy below is
    ''' still attempted.
    ''' </summary>
    Public Sub CopyLog(ByVal templog As String, ByVal LogFile As String)
        'ログの蓄積
        If mdlOptionCommon.F_ExistFile(LogFile, True) = False Then
            MakeText(LogFile)
        End If
        '
        mdlOptionCommon.F_CopyFile(templog, LogFile, True)
        '
    End Sub

    ''' <summary>
    ''' Parses the command line before the main form is used. cflg is set to 1 for automatic mode
    ''' (first argument starting with /AUTO, any case), and flg is set to 1 when no parameter file
    ''' was loaded from a non-automatic launch. Accepted automatic forms are: /auto file, then
    ''' optionally /I:, /O: and /L: in that order, up to five arguments. Any format error exits the
    ''' process through ErrEnd. A lone /auto with no file name passes without error and loads
    ''' nothing.
    ''' </summary>
    Public Sub ReadCommand(ByRef tempautoLogfile As String, ByRef flg As Short, ByRef cflg As Short)
        'Winmainに移転作成
        '\No.70\ コマンドラインの確認(Autoの変更)
        Dim ErrMessage As String
        '\WR3 V3.09\ コマンドライン取得情報の設定変更
        'WordRep3 /auto パラメタFile名
        'WordRep3 /auto パラメタFile名 /出力フォルダ名（数字のみ）
        If My.Application.CommandLineArgs.Count >= 1 And My.Application.CommandLineArgs.Count < 6 Then
            '*コマンドライン２番目が"/auto"の場合
            '\V4.0.1(A-3)07-2 絶対パスの取得の変更
            If UCase(Left(My.Application.CommandLineArgs(0), 5)) = "/AUTO" Then
                'コマンド用バッチ処理実行の可否を１にセット
                cflg = 1
                'Log用ファイル作成(工事中)
                mdlOptionCommon.F_WriteFile(tempautoLogfile, Today & " " & TimeOfDay)
                '手続きコマンド/Auto *.wr3
                If My.Application.CommandLineArgs.Count >= 2 Then
                    ' The parameter file must exist. Its extension, compared case-insensitively,
                    ' picks the loader: .wdr goes to F_openpara, .wr3 goes to F_LoadPara, and
                    ' anything else exits with an error.
                    If mdlOptionCommon.F_ExistFile(My.Application.CommandLineArgs(1), True) = True Then
                        '拡張子wdrが見つかった場合
                        If LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(1), True)) = ".wdr" Then
                            'パラメータ(wdr)を読み込む変換速度の向上を図る
                            mdlSaveLoad.F_openpara(My.Application.CommandLineArgs(1))
                            '拡張子wr3が見つかった場合
                        ElseIf LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(1), True)) = ".wr3" Then
                            mdlSaveLoad.F_LoadPara(My.Application.CommandLineArgs(1))
                        Else
                            'メッセージ：エラー
                            'V4.0.0　デフォルト変数の格納(カレント)
                            ErrMessage = ("▲エラー" & vbTab & "指定されているファイルがWordReplacerのパラメータファイルではありません。")
                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                        End If
                    Else
                        'メッセージ：移動ファイルの存在を確認することが出来ません。
                        ErrMessage = ("▲エラー" & vbTab & "指定されているパラメータファイルが存在しません。")
                        'V4.0.0　デフォルト変数の格納(カレントから)
                        ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                    End If
                End If
                '手続きコマンド/Auto *.wr3 /I:aaa.txt /O:bbb.txt
                '　　　　　　　　　　　　　　COMMAND3　COMMAND4
                If My.Application.CommandLineArgs.Count >= 3 Then  '４番目のコマンド存在チェック
                    '手続きコマンド/Auto *.wr3 /L:LOG.txt
                    '　　　　　　　　　　　　　　COMMAND3
                    If UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/I:" Then
                        ' Mid from position 4 drops the three-character prefix, so "/I:a.txt"
                        ' gives "a.txt". An option given as just "/I:" stores an empty string
                        ' without error.
                        g_InFile = Mid(My.Application.CommandLineArgs(2), 4)
                        'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                    ElseIf UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/O:" Then
                        g_OutFile = Mid(My.Application.CommandLineArgs(2), 4)
                    ElseIf UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/L:" Then
                        'V4.0.0　デフォルト変数の格納(カレントから)
                        g_LogFIle = Mid(My.Application.CommandLineArgs(2), 4)
                    Else
                        'V4.1.5(A-1)08-14 エラーメッセージの変更
                        ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                        ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                    End If
                    '手続きコマンド/Auto *.wr3 /I:aaa.txt /O:bbb.txt /L:LOG.txt
                    '　　　　　　　　　　　　　　COMMAND3　COMMAND4　COMMAND5
                    'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                    If My.Application.CommandLineArgs.Count >= 4 Then  '５番目のコマンド存在チェック
                        ' The fourth argument is checked against the third to enforce the order
                        ' /I:, /O:, /L:. After /I: either /O: or /L: may follow, after /O: only
                        ' /L: may follow, and nothing may follow /L:.
                        Select Case UCase(Left(My.Application.CommandLineArgs(2), 3))
                            Case "/I:"
                                If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/O:" Then
                                    g_OutFile = Mid(My.Application.CommandLineArgs(3), 4)
                                ElseIf UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/L:" Then
                                    'V4.0.0　デフォルト変数の格納(カレントから)
                                    g_LogFIle = Mid(My.Application.CommandLineArgs(3), 4)
                                Else
                                    'V4.1.5(A-1)08-14 エラーメッセージの変更
                                    ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                    ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                End If
                            Case "/O:"
                                If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/L:" Then
                                    'V4.0.0　デフォルト変数の格納(カレントから)
                                    g_LogFIle = Mid(My.Application.CommandLineArgs(3), 4)
                                Else
                                    'V4.1.5(A-1)08-14 エラーメッセージの変更
                                    ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                    ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                End If
                            ' /L: must be the last option, so any fourth argument after it is a
                            ' format error whatever its content.
                            Case "/L:"
                                'V4.1.5(A-1)08-14 エラーメッセージの変更
                                ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                        End Select
                    End If
                    '手続きコマンド/Auto *.wr3 /*:*.txt *.txt」の場合
                    'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                    If My.Application.CommandLineArgs.Count = 5 Then
                        ' With five arguments only the full sequence /I:, /O:, /L: passes.
                        ' Example: "/auto p.wr3 /I:a.txt /O:b.txt /L:x.log" sets g_InFile to
                        ' a.txt, g_OutFile to b.txt and g_LogFIle to x.log. In contrast "/auto
                        ' p.wr3 /O:b.txt /L:x.log y" exits here because the fourth argument is not
                        ' /O:.
                        If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/O:" Then
                            If UCase(Left(My.Application.CommandLineArgs(4), 3)) = "/L:" Then
                                'V4.0.0　デフォルト変数の格納(カレントから)
                                g_LogFIle = Mid(My.Application.CommandLineArgs(4), 4)
                            Else
                                'V4.1.5(A-1)08-14 エラーメッセージの変更
                                ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                            End If
                        Else
                            'V4.1.5(A-1)08-14 エラーメッセージの変更
                            ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                        End If
                    End If
                End If
            ElseIf mdlOptionCommon.F_ExistFile(My.Application.CommandLineArgs(0), True) = True Then
                'エラー項目：ダブルクリック時のフォルダ名まちがい
                '\ WR3 V3.09 \コマンドラインの起動ファイルの変更（拡張子wr3の追加）
                '6-10/96 パスの中にDot(.)が含まれる場合にファイルの拡張子をとれなかった
                If LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(0), True)) = ".wdr" Then
                    'パラメータを読み込む(手順)
                    mdlSaveLoad.F_openpara(My.Application.CommandLineArgs(0))
                ElseIf LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(0), True)) = ".wr3" Then
                    'パラメータを読み込む(手順)
                    mdlSaveLoad.F_LoadPara(My.Application.CommandLineArgs(0))
                Else
                    flg = 1
                End If
            Else
                flg = 1
            End If
            '\WR3 V3.09\コマンドラインの引数の取得範囲の変更（なにもなしもOKとする）
        Else
            '引数が多すぎる時、コマンド用のバッチ処理ならエラーとする
            If My.Application.CommandLineArgs.Count >= 1 AndAlso UCase(Left(My.Application.CommandLineArgs(0), 5)) = "/AUTO" Then
                'コマンド用バッチ処理実行の可否を１にセット
                cflg = 1
                'Log用ファイル作成
                mdlOptionCommon.F_WriteFile(tempautoLogfile, Today & " " & TimeOfDay)
                'エラー項目：コマンドの引数チェック（wr3にしただけ）
                ErrMessage = "▲エラー" & vbTab & "指定されている引数の書式が正しくありません。"
                ' Zero arguments, or six or more, reach this branch. Six or more starting with
                ' /AUTO is a fatal format error, so flg below is only set for non-automatic
                ' launches.
                ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
            End If
            ' No arguments, or six or more non-automatic arguments, leave the parameters unloaded
            ' and are flagged the same way as an unknown file.
            flg = 1
        End If
    End Sub

    ''' <summary>
    ''' Behaves like ReadCommand with two differences: there is no upper bound on the argument count
    ''' for the non-automatic branch, and an automatic line with six or more arguments is rejected
    ''' with a message about the argument count. Because of this, a double-clicked parameter file
    ''' followed by extra arguments is still loaded here, where ReadCommand would only set flg.
    ''' </summary>
    Public Sub ReadCommand2(ByRef tempautoLogfile As String, ByRef flg As Short, ByRef cflg As Short)
        'Winmainに移転作成
        '\No.70\ コマンドラインの確認(Autoの変更)
        Dim ErrMessage As String
        '\WR3 V3.09\ コマンドライン取得情報の設定変更
        'WordRep3 /auto パラメタFile名
        'WordRep3 /auto パラメタFile名 /出力フォルダ名（数字のみ）
        If My.Application.CommandLineArgs.Count >= 1 Then
            '*コマンドライン２番目が"/auto"の場合
            '\V4.0.1(A-3)07-2 絶対パスの取得の変更
            If UCase(Left(My.Application.CommandLineArgs(0), 5)) = "/AUTO" Then
                'コマンド用バッチ処理実行の可否を１にセット
                cflg = 1
                'Log用ファイル作成(工事中)
                mdlOptionCommon.F_WriteFile(tempautoLogfile, Today & " " & TimeOfDay)
                '手続きコマンド/Auto以外がコマンド引数としてある場合
                If My.Application.CommandLineArgs.Count >= 1 Then
                    '手続きコマンド/Auto *.wr3
                    If My.Application.CommandLineArgs.Count >= 2 Then
                        ' The same parameter-file rules as ReadCommand apply: the file must exist,
                        ' and its extension decides between F_openpara and F_LoadPara.
                        If mdlOptionCommon.F_ExistFile(My.Application.CommandLineArgs(1), True) = True Then
                            '拡張子wdrが見つかった場合
                            If LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(1), True)) = ".wdr" Then
                                'パラメータ(wdr)を読み込む変換速度の向上を図る
                                mdlSaveLoad.F_openpara(My.Application.CommandLineArgs(1))
                                '拡張子wr3が見つかった場合
                            ElseIf LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(1), True)) = ".wr3" Then
                                mdlSaveLoad.F_LoadPara(My.Application.CommandLineArgs(1))
                            Else
                                'メッセージ：エラー
                                'V4.0.0　デフォルト変数の格納(カレント)
                                ErrMessage = ("▲エラー" & vbTab & "指定されているファイルがWordReplacerのパラメータファイルではありません。")
                                ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                            End If
                        Else
                            'メッセージ：移動ファイルの存在を確認することが出来ません。
                            ErrMessage = ("▲エラー" & vbTab & "指定されているパラメータファイルが存在しません。")
                            'V4.0.0　デフォルト変数の格納(カレントから)
                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                        End If
                        '手続きコマンド/Auto *.wr3 /I:aaa.txt /O:bbb.txt
                        '　　　　　　　　　　　　　　COMMAND3　COMMAND4
                        If My.Application.CommandLineArgs.Count >= 3 Then  '４番目のコマンド存在チェック
                            '手続きコマンド/Auto *.wr3 /L:LOG.txt
                            '　　　　　　　　　　　　　　COMMAND3
                            If UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/I:" Then
                                g_InFile = Mid(My.Application.CommandLineArgs(2), 4)
                                'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                            ElseIf UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/O:" Then
                                g_OutFile = Mid(My.Application.CommandLineArgs(2), 4)
                            ElseIf UCase(Left(My.Application.CommandLineArgs(2), 3)) = "/L:" Then
                                'V4.0.0　デフォルト変数の格納(カレントから)
                                g_LogFIle = Mid(My.Application.CommandLineArgs(2), 4)
                            Else
                                'V4.1.5(A-1)08-14 エラーメッセージの変更
                                ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                            End If
                            '手続きコマンド/Auto *.wr3 /I:aaa.txt /O:bbb.txt /L:LOG.txt
                            '　　　　　　　　　　　　　　COMMAND3　COMMAND4　COMMAND5
                            'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                            If My.Application.CommandLineArgs.Count >= 4 Then  '５番目のコマンド存在チェック
                                ' The same ordering rule as ReadCommand applies: the third
                                ' argument decides which prefixes may appear in the fourth.
                                Select Case UCase(Left(My.Application.CommandLineArgs(2), 3))
                                    Case "/I:"
                                        If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/O:" Then
                                            g_OutFile = Mid(My.Application.CommandLineArgs(3), 4)
                                        ElseIf UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/L:" Then
                                            'V4.0.0　デフォルト変数の格納(カレントから)
                                            g_LogFIle = Mid(My.Application.CommandLineArgs(3), 4)
                                        Else
                                            'V4.1.5(A-1)08-14 エラーメッセージの変更
                                            ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                        End If
                                    Case "/O:"
                                        If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/L:" Then
                                            'V4.0.0　デフォルト変数の格納(カレントから)
                                            g_LogFIle = Mid(My.Application.CommandLineArgs(3), 4)
                                        Else
                                            'V4.1.5(A-1)08-14 エラーメッセージの変更
                                            ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                        End If
                                    Case "/L:"
                                        'V4.1.5(A-1)08-14 エラーメッセージの変更
                                        ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                        ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                End Select
                                '手続きコマンド/Auto *.wr3 /*:*.txt *.txt」の場合
                                'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                                If My.Application.CommandLineArgs.Count >= 5 Then
                                    ' Five or more arguments require /O: in the fourth position
                                    ' and /L: in the fifth. With six or more, a wrong fourth or
                                    ' fifth argument exits here with the format message before the
                                    ' count check below is reached.
                                    If UCase(Left(My.Application.CommandLineArgs(3), 3)) = "/O:" Then
                                        If UCase(Left(My.Application.CommandLineArgs(4), 3)) = "/L:" Then
                                            'V4.0.0　デフォルト変数の格納(カレントから)
                                            g_LogFIle = Mid(My.Application.CommandLineArgs(4), 4)
                                        Else
                                            'V4.1.5(A-1)08-14 エラーメッセージの変更
                                            ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                            ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                        End If
                                    Else
                                        'V4.1.5(A-1)08-14 エラーメッセージの変更
                                        ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                                        ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                    End If
                                End If
                                'V7.1.0(A-1)05-8 二つ目のコマンドの連結に対応(/I:と/O:が対象)
                                If My.Application.CommandLineArgs.Count >= 6 Then
                                    ' This is reached only when the first five arguments form a
                                    ' valid /I: /O: /L: sequence, so a sixth argument gives the
                                    ' argument-count message instead of the format message.
                                    ErrMessage = ("▲エラー" & vbTab & "指定されている引数の数が正しくありません。")
                                    ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                                End If
                            End If
                        End If
                    End If
                Else
                    'V4.1.5(A-1)08-14 エラーメッセージの変更
                    ErrMessage = ("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。")
                    ErrEnd(ErrMessage, tempautoLogfile, g_LogFIle)
                End If
                '
                '   ダブルクリック
            ElseIf mdlOptionCommon.F_ExistFile(My.Application.CommandLineArgs(0), True) = True Then
                'エラー項目：ダブルクリック時のフォルダ名まちがい
                '\ WR3 V3.09 \コマンドラインの起動ファイルの変更（拡張子wr3の追加）
                '6-10/96 パスの中にDot(.)が含まれる場合にファイルの拡張子をとれなかった
                If LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(0), True)) = ".wdr" Then
                    'パラメータを読み込む(手順)
                    mdlSaveLoad.F_openpara(My.Application.CommandLineArgs(0))
                ElseIf LCase(mdlOptionCommon.F_GetFileExtension(My.Application.CommandLineArgs(0), True)) = ".wr3" Then
                    'パラメータを読み込む(手順)
                    mdlSaveLoad.F_LoadPara(My.Application.CommandLineArgs(0))
                Else
                    ' The existing file is not a .wdr or .wr3 parameter file, so nothing is loaded
                    ' and the caller is flagged.
                    flg = 1
                End If
            Else
                ' The first argument is neither /AUTO nor an existing file, for example a mistyped
                ' path.
                flg = 1
            End If
        Else
            ' Reached only with no arguments at all, since any argument count of one or more
            ' enters the branch above.
            flg = 1
        End If
    End Sub

End Module
