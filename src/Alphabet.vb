Module Alphabet
    ' Returns the name of the character's outline file in Library, without ".dgk". Lower case
    ' uses the capitals' outlines; a character the library lacks gives its own text, so that
    ' InsertFileIntoPattern warns about it.
    Public Function GetFileChar(ByVal Character As Char) As String
        If Char.IsLetter(Character) Then Return Char.ToUpperInvariant(Character)
        Select Case Character
            Case "-"c : Return "Dash"
            Case "."c : Return "Dot"
            Case "/"c : Return "Slash"
        End Select
        Return Character
    End Function
End Module
