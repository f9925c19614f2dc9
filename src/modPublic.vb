''' <summary>
''' Holds two public integer counters, starting at zero, shared program-wide without
''' synchronization.
''' </summary>
Module modPublic

    Public UpdateCount As Integer
    Public UpdateCountAll As Integer

End Module
