''' <summary>
''' Holds one shared Boolean flag, Activated, which starts as False.
''' </summary>
Module Module1
    Public Activated As Boolean = False
End Module
