' Drives a PowerMILL session passed in as a late-bound object by sending macro command text, with
' steps joined by line breaks. It reads the active workplane name, inserts library pattern files
' moved by X and Y offsets, and merges a named pattern.
Imports System.Windows.Forms
Module PowerMILLFunctions
    Public Function GetActiveWorkplane(pmill) As String
        Dim strLine As String
        Dim iLoc As Integer
        Dim iLoc2 As Integer
        'get the PowerMILL output for a "PRINT ENTITY WORKPLANE command
        pmill.DoCommandEx("PRINT ENTITY WORKPLANE", strLine)
        'find the workplane Name
        iLoc = strLine.IndexOf("*")
        ' Without an asterisk in the output, Nothing is returned.
        If iLoc = -1 Then
            GetActiveWorkplane = Nothing
        Else
            iLoc2 = strLine.IndexOf("'", iLoc + 3)
            ' The name starts three characters after the asterisk and ends before the next single
            ' quote; an asterisk at 10 and a quote at 16 give a three-character name from 13.
            GetActiveWorkplane = strLine.Substring(iLoc + 3, iLoc2 - iLoc - 3)
        End If
    End Function
    Public Sub InsertFileIntoPattern(pmill As Object, FrmName As Form, PatternName As String, FileChar As String, xOffset As Double, yOffset As Double)
        Dim strFileName As String = Application.StartupPath & "\Library\" & FileChar & ".dgk"
        ' An empty or single-space character inserts nothing.
        If FileChar <> "" And FileChar <> " " Then
            ' A missing file only shows a message; the insert command is still sent.
            If System.IO.File.Exists(strFileName) = False Then MsgBox("Error: File not found in library '" + FileChar + ".dgk")
            ' Invariant culture writes the offsets with a decimal point whatever the locale.
            pmill.DoCommand("EDIT PATTERN '" & PatternName & "' INSERT FILE" & vbCrLf & Chr(34) & strFileName & Chr(34) &
                            vbCrLf & "TRANSFORM RESET" & vbCrLf & "TRANSFORM MOVEX " & xOffset.ToString(Globalization.CultureInfo.InvariantCulture) &
                            vbCrLf & "TRANSFORM MOVEY " & yOffset.ToString(Globalization.CultureInfo.InvariantCulture) &
                            vbCrLf & "TRANSFORM PATTERN '" & PatternName & "'")
        End If
    End Sub
    Public Sub MergePattern(pmill As Object, PatternName As String)
        ' Message dialogs are off during the merge and switched back on after it.
        pmill.DoCommand("DIALOGS MESSAGE OFF" & vbCrLf & "EDIT PATTERN '" & PatternName & "'" & vbCrLf & "MERGE" & vbCrLf & "DIALOGS MESSAGE ON")
    End Sub
End Module
