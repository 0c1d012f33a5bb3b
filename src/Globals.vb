Module Globals

    ''' <summary>
    ''' Upper bound 19 gives twenty flags, indexes 0 to 19, all False.
    ''' </summary>
    Public checkArray(19) As Boolean

End Module
