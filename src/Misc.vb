Module Misc

    ''' <summary>
    ''' Formats a position in seconds as hh:mm:ss, as timeLabel shows it.
    ''' </summary>
    Public Function MakeTimeStr(ByVal seconds As Double) As String
        Dim whole As Integer = CInt(Int(seconds))
        Return Format(whole \ 3600, "00") & ":" & Format(whole \ 60 Mod 60, "00") & ":" & Format(whole Mod 60, "00")
    End Function

End Module
