' Rounds a requested bolt length to a whole number, using steps of 1 below 6, steps of 2 from 6 to
' 22.5, and steps of 5 above that.
Partial Module Module_CreatCurve
    Public Function GetBoltLength(ThisInputLen As Double) As Integer
        Dim ThisAns As Integer
        If ThisInputLen < 6 Then
            ThisAns = CInt(ThisInputLen)
        ElseIf ThisInputLen >= 6 And ThisInputLen <= 22.5 Then
            ' Math.Round rounds halves to the even number, so 9 gives 4.5, then 4, then 8, while
            ' 11 gives 5.5, then 6, then 12.
            ThisAns = CInt(Math.Round(ThisInputLen / 2, 0) * 2)
        Else
            ' For example, 23 gives 4.6, which rounds to 5, so the result is 25.
            ThisAns = CInt(Math.Round(ThisInputLen / 5, 0) * 5)
        End If
        Return ThisAns
    End Function

End Module
