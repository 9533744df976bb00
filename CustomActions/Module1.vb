' Creates one installer instance at startup, then exits without calling it.
Imports System.Reflection
Module Module1

    Sub Main()
        Dim installer As New class2()
    End Sub
End Module
