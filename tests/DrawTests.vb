Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Each test shows the real Form1, whose Load finds the PowerMILL stand-in, and reads the
' commands that the stand-in printed.
Public Class DrawTests
    Private Shared Function Draw(Line1 As String, Line2 As String, Optional Alignment As String = "MC",
                                 Optional Height As Decimal = 1, Optional Spacing As Decimal = 1,
                                 Optional Draws As Integer = 1) As String
        Dim Printed As New StringWriter
        Dim Before As TextWriter = Console.Out
        Console.SetOut(Printed)
        Try
            Using Form As New PoweMILL_TextPattern.Form1
                Form.Show()
                Form.Controls.Find("InputText1", True)(0).Text = Line1
                Form.Controls.Find("InputText2", True)(0).Text = Line2
                CType(Form.Controls.Find(Alignment, True)(0), RadioButton).Checked = True
                CType(Form.Controls.Find("TextHeight", True)(0), NumericUpDown).Value = Height
                CType(Form.Controls.Find("LineSpacing", True)(0), NumericUpDown).Value = Spacing
                For i As Integer = 1 To Draws
                    CType(Form.Controls.Find("DrawButton", True)(0), Button).PerformClick()
                Next
            End Using
        Finally
            Console.SetOut(Before)
        End Try
        Return Printed.ToString().Replace(vbCr, "")
    End Function

    ' The commands that insert one Library file into the pattern at X and Y.
    Private Shared Function Insert(Pattern As String, File As String, X As String, Y As String) As String
        Return "EDIT PATTERN '" & Pattern & "' INSERT FILE" & vbLf & Chr(34) & Application.StartupPath & "\Library\" & File & ".dgk" & Chr(34) & vbLf &
            "TRANSFORM RESET" & vbLf & "TRANSFORM MOVEX " & X & vbLf & "TRANSFORM MOVEY " & Y & vbLf & "TRANSFORM PATTERN '" & Pattern & "'"
    End Function

    Private Shared Function Inserts(Printed As String) As Integer
        Return Printed.Split({vbLf}, StringSplitOptions.None).Count(Function(Line) Line.EndsWith("INSERT FILE"))
    End Function

    <Fact>
    Public Sub DrawBuildsTheTwoLinesAsANewPattern()
        ' Centred (MC): the longer line is 3.667 wide, so X starts at -1.8335; line one sits at
        ' Y 0.5 and line two at -1.5.
        Dim Printed As String = Draw("AB-1", "x/2", Height:=2.5)

        Assert.Contains("CREATE PATTERN 'TEXT'", Printed)
        Assert.Contains(Insert("TEXT", "A", "-1.8335", "0.5"), Printed)
        Assert.Contains(Insert("TEXT", "B", "-0.8335", "0.5"), Printed)
        Assert.Contains(Insert("TEXT", "Dash", "0.1665", "0.5"), Printed)
        Assert.Contains(Insert("TEXT", "1", "1.1665", "0.5"), Printed)
        Assert.Contains(Insert("TEXT", "X", "-1.8335", "-1.5"), Printed)
        Assert.Contains(Insert("TEXT", "Slash", "-0.8335", "-1.5"), Printed)
        Assert.Contains(Insert("TEXT", "2", "0.1665", "-1.5"), Printed)
        Assert.Equal(7, Inserts(Printed))
        Assert.Contains("TRANSFORM TYPE SCALEALL" & vbLf & "TRANSFORM SCALEVALUE 2.5" & vbLf & "TRANSFORM PATTERN 'TEXT'", Printed)
        Assert.EndsWith("EDIT PATTERN 'TEXT'" & vbLf & "MERGE" & vbLf & "DIALOGS MESSAGE ON" & vbLf, Printed)
    End Sub

    ' Under a decimal-comma locale (Turkish), numbers still go out with a point and "i" still
    ' uses I's outline: one character is 0.667 wide, so X is -0.3335.
    <Fact>
    Public Sub DrawWritesTheSameCommandsUnderAnyLocale()
        Dim Before As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Dim Printed As String
        Try
            Printed = Draw("i", "", Height:=2.5D)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Before
        End Try

        Assert.Contains(Insert("TEXT", "I", "-0.3335", "0.5"), Printed)
        Assert.Contains("TRANSFORM SCALEVALUE 2.5" & vbLf, Printed)
    End Sub

    <Fact>
    Public Sub ASecondDrawNamesThePatternText_1()
        Dim Printed As String = Draw("A", "1", Draws:=2)

        Assert.Contains("CREATE PATTERN 'TEXT_1'", Printed)
        Assert.Single(Printed.Split({vbLf}, StringSplitOptions.None), Function(Line) Line = "CREATE PATTERN 'TEXT'")
    End Sub

    ' "AB" over "C" with line spacing 1.5: top left starts at X 0, line one at Y -1, line two at
    ' -(1.5 + 2); bottom right starts minus the width of "AB" (1.667), line one at 1.5 + 1, line two at 0.
    <Theory>
    <InlineData("TL", "0", "-1", "-3.5")>
    <InlineData("BR", "-1.667", "2.5", "0")>
    Public Sub AlignmentPlacesBothLines(Alignment As String, X As String, Y1 As String, Y2 As String)
        Dim Printed As String = Draw("AB", "C", Alignment, Spacing:=1.5D)

        Assert.Contains(Insert("TEXT", "A", X, Y1), Printed)
        Assert.Contains(Insert("TEXT", "C", X, Y2), Printed)
    End Sub

    <Fact>
    Public Sub TheActiveWorkplaneIsLeftWhileBuildingThenAppliedToThePattern()
        Environment.SetEnvironmentVariable("PMILL_WORKPLANE", "Top")
        Dim Printed As String
        Try
            Printed = Draw("A", "1")
        Finally
            Environment.SetEnvironmentVariable("PMILL_WORKPLANE", Nothing)
        End Try

        Assert.True(Printed.IndexOf("DEACTIVATE WORKPLANE") < Printed.IndexOf("CREATE PATTERN 'TEXT'"))
        Assert.Contains("TRANSFORM PATTERN 'TEXT'" & vbLf & "ACTIVATE WORKPLANE 'Top'" & vbLf &
                        "TRANSFORM RESET TRANSFORM TYPE WORKPLANE TRANSFORM PATTERN 'TEXT'", Printed)
        Assert.DoesNotContain(vbLf & "ACTIVATE WORKPLANE", Draw("A", "1"))
    End Sub

    ' Lower case uses the capitals' outlines, '/' is Slash, and a space inserts nothing but still
    ' takes its unit, so "a b" puts B at X 2.
    <Fact>
    Public Sub CharactersMapToTheirLibraryFiles()
        Dim Printed As String = Draw("a b", "/", "TL")

        Assert.Contains(Insert("TEXT", "A", "0", "-1"), Printed)
        Assert.Contains(Insert("TEXT", "B", "2", "-1"), Printed)
        Assert.Contains(Insert("TEXT", "Slash", "0", "-3"), Printed)
        Assert.Equal(3, Inserts(Printed))
    End Sub
End Class
