''' <summary>
''' Moves run settings between the globals and a settings file: F_LoadPara and F_SavePara read and
''' write an INI layout through F_GetIniFileValue and F_WriteIniFileValue, and F_openpara reads a
''' tab-separated layout. A table's checked state lives in g_TableFullName as a leading "#" on
''' unchecked tables; saving splits it into a TableUsed flag and a bare name, and loading rebuilds
''' the prefix. Both loaders append to g_TableFullName rather than replacing it.
''' </summary>
Module mdlSaveLoad
    Public Sub F_LoadPara(ByVal LoadFileName As String)
        Dim TableMax As Integer
        Dim i As Integer
        Dim TableChecked As Boolean
        Dim TableName As String
        TableName = ""
        Dim Version As Double
        ' Version defaults to 0, so a file without the key or with any version but 5.0 leaves
        ' every global untouched.
        F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_COMMON, g_IniParaName.Key_Version, "0", Version)
        If Version = CDbl("5.0") Then
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_Radio_File, "true", g_Radio_File)
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_Extension, "", g_InputExtension)
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_InFile, "", g_InFile)
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_OutFile, "", g_OutFile)
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_MultiLine, "true", g_MultiLine)
            F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_TableMax, "0", TableMax)
            ' Table sections are numbered from 1, and a TableMax of 0 adds nothing.
            For i = 1 To TableMax
                F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_TableFileNo & i, g_IniParaName.Key_TableUsed, "true", TableChecked)
                F_GetIniFileValue(LoadFileName, g_IniParaName.Sect_TableFileNo & i, g_IniParaName.Key_TableName, "", TableName)
                ' An unchecked table keeps its place in the list with a "#" prefix, which
                ' F_ExecuteReplace skips.
                If TableChecked Then
                    g_TableFullName.Add(TableName)
                Else
                    g_TableFullName.Add("#" & TableName)
                End If
            Next
        End If
    End Sub
    Public Sub F_SavePara(ByVal SaveFileName As String)
        Dim i As Integer
        ' Refreshes paths, extension and mode from My.Settings first, so the window's values are
        ' saved; g_MultiLine is saved as it stands.
        F_SetParaFromSettings()
        ' Always "5.0", the only version F_LoadPara reads.
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_COMMON, g_IniParaName.Key_Version, "5.0", True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_Radio_File, CStr(g_Radio_File), True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_Extension, g_InputExtension, True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_InFile, g_InFile, True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_OutFile, g_OutFile, True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_MultiLine, CStr(g_MultiLine), True)
        F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_InOutFile, g_IniParaName.Key_TableMax, CStr(g_TableFullName.Count), True)
        ' List index i goes to section i + 1, e.g. index 0 to Sect_TableFileNo & "1".
        For i = 0 To g_TableFullName.Count - 1
            If Left(CStr(g_TableFullName(i)), 1) = "#" Then
                F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_TableFileNo & CStr(i + 1), g_IniParaName.Key_TableUsed, "false", True)
            Else
                F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_TableFileNo & CStr(i + 1), g_IniParaName.Key_TableUsed, "true", True)
            End If
            ' Saved without its "#", which F_LoadPara adds back from TableUsed.
            F_WriteIniFileValue(SaveFileName, g_IniParaName.Sect_TableFileNo & CStr(i + 1), g_IniParaName.Key_TableName, CStr(g_TableFullName(i)).TrimStart("#"c), True)
        Next
    End Sub
    ''' <summary>
    ''' Copies the window's values, held in My.Settings, into the globals a run and a save read.
    ''' </summary>
    Public Sub F_SetParaFromSettings()
        g_InFile = My.Settings.InFileName
        g_OutFile = My.Settings.OutFileName
        g_InputExtension = My.Settings.Extension
        g_Radio_File = My.Settings.CheckFile
    End Sub
    Public Sub F_openpara(ByVal openfilename As String)
        Using SR As New System.IO.StreamReader(openfilename, System.Text.Encoding.Default)
            Dim Line As String
            Dim word() As String
            Line = SR.ReadLine()
            While Not Line Is Nothing
                word = Line.Split(vbTab)
                If word(0) = "I" Then
                    g_InFile = word(1)
                ElseIf word(0) = "O" Then
                    g_OutFile = word(1)
                ElseIf word(0) = "T" Then
                    g_MultiLine = CBool(word(1))
                ElseIf word(0) = "R" Then
                    g_TableFullName.Add(word(1))
                End If
                Line = SR.ReadLine()
            End While
        End Using
        ' This layout carries no mode or extension, so single-file mode and "*.txt" are set every
        ' time.
        g_Radio_File = True
        g_InputExtension = "*.txt"
    End Sub
End Module
