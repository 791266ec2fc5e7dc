''' <summary>
''' Holds twenty shared flags behind bounds-checked set and get calls; indices outside 1–19 show a
''' message box, and the getter then returns False.
''' </summary>
Module Module3
    Private Const MaxMuxx As Integer = 20
    Private muxx(MaxMuxx) As Boolean
    Public Sub Set_MuxF(ByRef Num As Integer, ByRef Dat As Boolean)
        If Num > 0 AndAlso Num < MaxMuxx Then
            muxx(Num) = Dat
        Else
            MsgBox("クリティカルエラー(19)")
        End If
    End Sub
    Public Function Get_MuxF(ByRef Num As Integer) As Boolean
        If Num > 0 AndAlso Num < MaxMuxx Then
            Return muxx(Num)
        Else
            MsgBox("クリティカルエラー(20)")
        End If
    End Function

End Module
