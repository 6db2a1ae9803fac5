#Region " Imports "

Imports System.IO
Imports System.Text

#End Region

''' <summary>
''' File, encoding and Perl helpers that F_ReplaceExecution, MakeText, CopyLog, ErrEnd and
''' ReadCommand call. The Boolean after a path is True at every call: failures come back as the
''' return value (and ErrMessage) rather than as a message box.
''' </summary>
Module mdlOptionCommon

#Region " 変数の宣言 "
    '一時ワーク用の既定フォルダ(区切り文字で終わる)
    Public g_DefaultTempPath As String = Path.GetTempPath()

    ''' <summary>
    ''' Handed to perl on standard input: in, out, table, multiline. A table line is a Perl regular
    ''' expression, a tab and the replacement text; rules apply in order, every match replaced, to
    ''' each line on its own or, with multiline set, to the whole text at once.
    ''' </summary>
    Private Const PerlReplace As String =
        "use strict; use warnings; my ($in, $out, $table, $multi) = @ARGV;" & vbLf &
        "open(my $t, '<:encoding(UTF-8)', $table) or die ""$table: $!\n"";" & vbLf &
        "my @rules; while (my $r = <$t>) { $r =~ s/\r?\n\z//; next if $r eq '';" & vbLf &
        "  my ($p, $s) = split(/\t/, $r, 2); push @rules, [qr/$p/, defined $s ? $s : '']; }" & vbLf &
        "open(my $i, '<:encoding(UTF-8)', $in) or die ""$in: $!\n"";" & vbLf &
        "open(my $o, '>:encoding(UTF-8)', $out) or die ""$out: $!\n"";" & vbLf &
        "$/ = undef if $multi;" & vbLf &
        "while (my $l = <$i>) { $l =~ s/$_->[0]/$_->[1]/g for @rules; print $o $l; }" & vbLf &
        "close($o) or die ""$out: $!\n"";" & vbLf
#End Region

    ''' <summary>
    ''' Sets TempFolder to the program's folder under BasePath, ending with a separator, and creates it.
    ''' </summary>
    Public Sub F_GetTempFolder(ByVal BasePath As String, ByRef TempFolder As String)
        TempFolder = Path.Combine(BasePath, g_tmpNativeFolder) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(TempFolder)
    End Sub

    ''' <summary>
    ''' Sets TempFile to FileName with a unique part before its extension; no file is created.
    ''' </summary>
    Public Sub F_GetTempFile(ByVal FileName As String, ByRef TempFile As String)
        TempFile = Path.Combine(F_GetFolderPath(FileName), Path.GetFileNameWithoutExtension(FileName) & "_" & Guid.NewGuid().ToString("N") & Path.GetExtension(FileName))
    End Sub

    Public Function F_ExistFile(ByVal FileName As String, ByVal NoMessage As Boolean) As Boolean
        Return File.Exists(FileName)
    End Function

    Public Function F_ExistDirectory(ByVal FolderName As String) As Boolean
        Return Directory.Exists(FolderName)
    End Function

    ''' <summary>
    ''' True when the root of DataPath (the current folder's for a relative or empty path) exists.
    ''' </summary>
    Public Function F_GetDriveExistence(ByVal DataPath As String) As Boolean
        Return Directory.Exists(Path.GetPathRoot(Path.Combine(Directory.GetCurrentDirectory(), DataPath)))
    End Function

    Public Function F_GetFileName(ByVal FileName As String) As String
        Return Path.GetFileName(FileName)
    End Function

    ''' <summary>
    ''' The folder of FileName as a full path, so a name with no folder gives the current folder.
    ''' </summary>
    Public Function F_GetFolderPath(ByVal FileName As String) As String
        Return Path.GetDirectoryName(Path.GetFullPath(FileName))
    End Function

    Public Function F_GetFileExtension(ByVal FileName As String, ByVal WithDot As Boolean) As String
        If WithDot Then
            Return Path.GetExtension(FileName)
        End If
        Return Path.GetExtension(FileName).TrimStart("."c)
    End Function

    Public Function F_CopyFile(ByVal SourceFile As String, ByVal DestFile As String, ByVal Overwrite As Boolean) As Boolean
        Try
            File.Copy(SourceFile, DestFile, Overwrite)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function F_DeleteFile(ByVal FileName As String, ByVal NoMessage As Boolean) As Boolean
        Try
            File.Delete(FileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends Text as one line to FileName, creating it when missing (the log).
    ''' </summary>
    Public Sub F_WriteFile(ByVal FileName As String, ByVal Text As String)
        File.AppendAllText(FileName, Text & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Sets CodeNum to 2 when FileName is UTF-8 text (with or without a BOM), else to 1 (Shift_JIS).
    ''' </summary>
    Public Function F_GetFileEncodeNo(ByVal FileName As String, ByRef CodeNum As Integer, ByRef ErrMessage As String) As Boolean
        Try
            Dim bytes() As Byte = File.ReadAllBytes(FileName)
            CodeNum = 2
            Try
                Call New UTF8Encoding(False, True).GetString(bytes)
            Catch ex As DecoderFallbackException
                CodeNum = 1
            End Try
            Return True
        Catch ex As Exception
            ErrMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads SourceFile in its own encoding and writes DestFile in CodeNum (1 Shift_JIS, 2 UTF-8).
    ''' </summary>
    Public Function F_CodeConvert(ByVal SourceFile As String, ByVal DestFile As String, ByVal CodeNum As Integer, ByVal NoMessage As Boolean, ByRef ErrMessage As String) As Boolean
        Dim SourceCode As Integer
        If F_GetFileEncodeNo(SourceFile, SourceCode, ErrMessage) = False Then
            Return False
        End If
        File.WriteAllText(DestFile, File.ReadAllText(SourceFile, F_GetEncoding(SourceCode)), F_GetEncoding(CodeNum))
        Return True
    End Function

    Private Function F_GetEncoding(ByVal CodeNum As Integer) As Encoding
        If CodeNum = 2 Then
            Return New UTF8Encoding(False)
        End If
        Return Encoding.GetEncoding(932)
    End Function

    ''' <summary>
    ''' Runs perl (g_PerlPath when set) on UTF-8 InFile with the rules of TableFile into OutFile.
    ''' Returns False with ErrMessage set when perl cannot start or fails.
    ''' </summary>
    Public Function F_WordRepExecutePerl(ByVal InFile As String, ByVal OutFile As String, ByVal TableFile As String, ByVal MultiLine As Boolean, ByRef ErrMessage As String) As Boolean
        Dim Info As New ProcessStartInfo(If(g_PerlPath <> "", g_PerlPath, "perl"), String.Format("- ""{0}"" ""{1}"" ""{2}"" {3}", InFile, OutFile, TableFile, If(MultiLine, 1, 0)))
        Info.UseShellExecute = False
        Info.RedirectStandardInput = True
        Info.RedirectStandardError = True
        Try
            Using Perl As Process = Process.Start(Info)
                Perl.StandardInput.Write(PerlReplace)
                Perl.StandardInput.Close()
                ErrMessage = Perl.StandardError.ReadToEnd()
                Perl.WaitForExit()
                Return Perl.ExitCode = 0
            End Using
        Catch ex As Exception
            ErrMessage = ex.Message
            Return False
        End Try
    End Function

End Module
