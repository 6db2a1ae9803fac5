#Region " Imports "

Imports System.IO

#End Region

''' <summary>
''' Plain [section] and key=value text files, as the parameter file (.wr3) is written and read.
''' Section and key names match without regard to case.
''' </summary>
Module mdlIniFile

    ''' <summary>
    ''' Sets Value to the key's text and returns True, or to DefaultValue and returns False when the
    ''' file, section or key is missing. Value takes the caller's type (String, Boolean, Integer,
    ''' Double) on the way back.
    ''' </summary>
    Public Function F_GetIniFileValue(ByVal IniFile As String, ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String, ByRef Value As Object) As Boolean
        Dim Lines As List(Of String) = F_ReadIniFile(IniFile)
        Dim i As Integer = F_FindIniKey(Lines, Section, Key, Nothing)
        If i < 0 Then
            Value = DefaultValue
            Return False
        End If
        Value = Lines(i).Substring(Lines(i).IndexOf("="c) + 1).Trim()
        Return True
    End Function

    ''' <summary>
    ''' Sets the key in the section, adding the section at the end when missing. The file is created
    ''' only when MakeFile is True.
    ''' </summary>
    Public Function F_WriteIniFileValue(ByVal IniFile As String, ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal MakeFile As Boolean) As Boolean
        If MakeFile = False AndAlso File.Exists(IniFile) = False Then
            Return False
        End If
        Dim Lines As List(Of String) = F_ReadIniFile(IniFile)
        Dim InsertAt As Integer
        Dim i As Integer = F_FindIniKey(Lines, Section, Key, InsertAt)
        If i >= 0 Then
            Lines(i) = Key & "=" & Value
        ElseIf InsertAt >= 0 Then
            Lines.Insert(InsertAt, Key & "=" & Value)
        Else
            Lines.Add("[" & Section & "]")
            Lines.Add(Key & "=" & Value)
        End If
        File.WriteAllLines(IniFile, Lines)
        Return True
    End Function

    Private Function F_ReadIniFile(ByVal IniFile As String) As List(Of String)
        If File.Exists(IniFile) Then
            Return New List(Of String)(File.ReadAllLines(IniFile))
        End If
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Returns the line index of Key in Section, or -1. InsertAt is set to the line after the
    ''' section's last entry, or -1 when the section is missing.
    ''' </summary>
    Private Function F_FindIniKey(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef InsertAt As Integer) As Integer
        Dim i As Integer
        Dim str As String
        Dim InSection As Boolean = False
        InsertAt = -1
        For i = 0 To Lines.Count - 1
            str = Lines(i).Trim()
            If str.StartsWith("[") AndAlso str.EndsWith("]") Then
                InSection = String.Equals(str.Substring(1, str.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                If InSection Then
                    InsertAt = i + 1
                End If
            ElseIf InSection AndAlso str <> "" Then
                If str.Contains("=") AndAlso String.Equals(str.Substring(0, str.IndexOf("="c)).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
                InsertAt = i + 1
            End If
        Next
        Return -1
    End Function

End Module
