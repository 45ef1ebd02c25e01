' Stand-in for PowerMILL's automation object "PMILL.Document", for machines without PowerMILL.
' It writes every command it is given to the console, as it comes, and keeps only what
' PRINT ENTITY lists: the patterns created and the active workplane, which starts as the
' environment variable PMILL_WORKPLANE where that is set. It draws, transforms and merges nothing.
Imports System.Runtime.InteropServices

<ProgId("PMILL.Document")>
Public Class Document
    Private ReadOnly Patterns As New List(Of String)
    Private ReadOnly Workplanes As New List(Of String)
    Private ActiveWorkplane As String = Environment.GetEnvironmentVariable("PMILL_WORKPLANE")

    Public Sub New()
        If Not String.IsNullOrEmpty(ActiveWorkplane) Then Workplanes.Add(ActiveWorkplane)
    End Sub

    Public Sub DoCommand(Command As String)
        Console.Out.WriteLine(Command)
        For Each Line As String In Command.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim Name As String = Line.Split("'"c).ElementAtOrDefault(1)
            If Line.StartsWith("CREATE PATTERN ") Then Patterns.Add(Name)
            If Line.StartsWith("DEACTIVATE WORKPLANE") Then ActiveWorkplane = Nothing
            If Line.StartsWith("ACTIVATE WORKPLANE ") Then
                ActiveWorkplane = Name
                If Not Workplanes.Contains(Name) Then Workplanes.Add(Name)
            End If
        Next
    End Sub

    Public Sub DoCommandEx(Command As String, ByRef Output As String)
        DoCommand(Command)
        Output = ""
        If Command = "PRINT ENTITY PATTERN" Then
            Output = String.Join(vbCrLf, Patterns.Select(Function(Name) "'" & Name & "'"))
        ElseIf Command = "PRINT ENTITY WORKPLANE" Then
            Output = String.Join(vbCrLf, Workplanes.Select(Function(Name) If(Name = ActiveWorkplane, "* '", "  '") & Name & "'"))
        End If
    End Sub
End Class
