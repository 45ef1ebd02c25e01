' Stand-in for Visual Basic's GetObject, compiled into the program off Windows only: this
' machine's run-time for Mono has no table of running objects, so GetObject with no path always
' throws. It makes the class whose ProgId fits instead, which the stand-in .dll beside the
' program provides.
Module Interaction
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        Return CreateObject([Class])
    End Function
End Module
