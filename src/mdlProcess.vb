Module mdlProcess
    ''' <summary>
    ''' Moves one entry and shifts the ones between, so Items and g_TableFullName stay paired by
    ''' index; e.g. moving 3 to 1 shifts 1 and 2 down one place.
    ''' </summary>
    Public Sub F_MoveRow(ByRef list As CheckedListBox, ByVal Oldrow As Integer, ByVal Newrow As Integer)

        If Oldrow = Newrow Then Exit Sub
        Dim i As Integer
        Dim str As String
        Dim str1 As String
        ' Kept first, since the shift overwrites position Oldrow.
        str = CStr(list.Items(Oldrow))
        str1 = CStr(g_TableFullName(Oldrow))
        If Oldrow > Newrow Then
            For i = Oldrow To Newrow + 1 Step -1
                If i < 0 Then
                    list.Items(i) = list.Items(0)
                    g_TableFullName(i) = g_TableFullName(0)
                End If
                list.Items(i) = list.Items(i - 1)
                g_TableFullName(i) = g_TableFullName(i - 1)
            Next
        Else
            For i = Oldrow To Newrow - 1
                If i > list.Items.Count - 1 Then
                    list.Items(i) = list.Items(list.Items.Count - 1)
                    g_TableFullName(i) = g_TableFullName(list.Items.Count - 1)
                End If
                list.Items(i) = list.Items(i + 1)
                g_TableFullName(i) = g_TableFullName(i + 1)
            Next
        End If
        list.Items(Newrow) = str
        g_TableFullName(Newrow) = str1
    End Sub
End Module
