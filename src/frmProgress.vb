Public Class frmProgress
    '2007/03/13 Add
    Public Sub ViewProgBar()
        Dim i As Integer
        With ProgBar
            .Minimum = 0
            .Maximum = 100000
            ' Resetting first makes every call start from an empty bar.
            .Value = 0
            ' The inclusive loop takes 100001 steps and ends with Value equal to Maximum.
            For i = 0 To .Maximum
                .Value = i
            Next
        End With
    End Sub

End Class
