''' <summary>
''' Holds one program-wide Boolean array that any code in the project can reach.
''' </summary>
Module Globals

    ''' <summary>
    ''' Bound 19 gives twenty elements, indexed 0 to 19, all starting False.
    ''' </summary>
    Public checkArray(19) As Boolean

End Module
