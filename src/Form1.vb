' Builds a two-line text pattern inside a running application reached over COM as
' "PMILL.Document", one inserted file per character. On load the form attaches to that document
' object and keeps it in a shared field until the form closes. The draw click reads both lines,
' the height and the line spacing, and picks an offset from nine alignment options. It then fills
' a newly named pattern, scales it by the height, moves it onto the workplane that was active, and
' merges it.
Imports System.Math
Imports System.Runtime.InteropServices
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Late-bound document object, set in Load, used by DrawButton_Click and released in
    ''' Form1_Closed.
    ''' </summary>
    Dim pmill
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This bit will find PowerMILL if already running.
        Try
            ' With an empty path, GetObject attaches to an already running instance; if none is
            ' found the app shows an error and ends.
            pmill = GetObject(, "PMILL.Document")
        Catch ex As Exception
            MessageBox.Show("PowerMILL must be running for this application to start.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

    End Sub

    Private Sub DrawButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawButton.Click

        ' -----------------------------------------
        ' Check text and convert to char arrays
        ' Separate text for finding widths and writing to array in pattern
        Dim Text1 As String = InputText1.Text
        Dim Text2 As String = InputText2.Text
        Dim charText1() As Char = Text1.ToCharArray
        Dim charText2() As Char = Text2.ToCharArray

        Dim TextBoxHeight, CharHeight As Double
        Dim i As Integer
        ' CDbl throws on empty or non-numeric input, and it reads the number using the current
        ' culture.
        CharHeight = CDbl(TextHeight.Text)
        TextBoxHeight = CDbl(LineSpacing.Text)
        Dim Kerning As Double = 1 'Spacing betwixt adjacent characters - assume character width is 1
        Dim Boldness As Double = 0.667 'Spacing caused by thick-ness of characters
        ' Width is in character units before scaling, taken from the longer line. For example,
        ' "ABC" and "DE" give Max(2 + 0.667, 1 + 0.667) = 2.667.
        Dim TextWidth As Double = Math.Max((charText1.Length() - 1) * Kerning + Boldness, (charText2.Length() - 1) * Kerning + Boldness)
        Dim XShift, Y1, Y2 As Double
        ' These are separate Ifs, so when no option is checked, XShift, Y1 and Y2 stay at 0.
        If TL.Checked = True Then
            XShift = 0
            ' Top rows with spacing 1 give Y1 = -1 and Y2 = -3.
            Y1 = -1 : Y2 = -1 * (TextBoxHeight + 2)
        End If
        If ML.Checked = True Then
            XShift = 0
            ' With spacing 1, line one sits at Y 0.5 and line two at Y -1.5.
            Y1 = 1 * TextBoxHeight / 2 : Y2 = -1 - Y1
        End If
        If BL.Checked = True Then
            XShift = 0
            ' Bottom rows with spacing 1 give Y1 = 2 and Y2 = 0.
            Y1 = 1 * (TextBoxHeight + 1) : Y2 = 0
        End If
        If TC.Checked = True Then
            ' Centred rows shift left by half the width, e.g. -1.3335 for a width of 2.667.
            XShift = -TextWidth / 2
            Y1 = -1 : Y2 = -1 * (TextBoxHeight + 2)
        End If
        If MC.Checked = True Then
            XShift = -TextWidth / 2
            Y1 = +1 * TextBoxHeight / 2 : Y2 = -1 - Y1
        End If
        If BC.Checked = True Then
            XShift = -TextWidth / 2
            Y1 = 1 * (TextBoxHeight + 1) : Y2 = 0
        End If
        If TR.Checked = True Then
            XShift = -TextWidth
            Y1 = -1 : Y2 = -1 * (TextBoxHeight + 2)
        End If
        If MR.Checked = True Then
            XShift = -TextWidth
            Y1 = +1 * TextBoxHeight / 2 : Y2 = -1 - Y1
        End If
        If BR.Checked = True Then
            XShift = -TextWidth
            Y1 = 1 * (TextBoxHeight + 1) : Y2 = 0
        End If


        ' The workplane name is saved before deactivating, so the pattern is built in global
        ' coordinates and can be moved onto that workplane afterwards.
        Dim WorkPlaneName As String = GetActiveWorkplane(pmill)
        pmill.DoCommand("DEACTIVATE WORKPLANE")
        Dim ExistingPatterns As String
        pmill.DoCommandEx("PRINT ENTITY PATTERN", ExistingPatterns)
        Dim TextName As String = "TEXT"
        Dim FoundText As Integer = 0
        Dim PatternIndex As Integer = 1
        ' Tries TEXT, then TEXT_1, TEXT_2 and so on. Because IndexOf matches substrings, a name
        ' that appears inside any listed name is also skipped.
        While FoundText <> -1
            FoundText = ExistingPatterns.IndexOf(TextName)
            If FoundText <> -1 Then TextName = "TEXT_" & PatternIndex : PatternIndex = PatternIndex + 1
        End While
        pmill.DoCommand("TRANSFORM RESET" & vbNewLine & _
        "CREATE PATTERN '" & TextName & "'" & vbNewLine & _
        "EXPLORER SELECT PATTERN '" & TextName & "' NEW")
        ' Run through Text1 and add to pattern
        For i = 0 To charText1.Length - 1
            Dim CharFileName As String
            ' Characters are walked from last to first. For "ABC", i = 0 places C at XShift + 2.
            Dim X = XShift + Kerning * (charText1.Length - 1 - i)
            CharFileName = GetFileChar(charText1(charText1.Length - 1 - i)) ' Get filename for char from alphabet module
            ' An empty or single-space file name inserts nothing, which leaves a gap in the row.
            If (CharFileName <> "") And (CharFileName <> " ") Then InsertFileIntoPattern(pmill, Me, TextName, CharFileName, X, Y1)
        Next
        ' Run through Text2 and add to pattern
        For i = 0 To charText2.Length - 1
            Dim CharFileName As String
            Dim X = XShift + Kerning * (charText2.Length - 1 - i)
            CharFileName = GetFileChar(charText2(charText2.Length - 1 - i)) ' Get filename for char from alphabet module
            If (CharFileName <> "") And (CharFileName <> " ") Then InsertFileIntoPattern(pmill, Me, TextName, CharFileName, X, Y2)
        Next

        ' The scale factor is written with the invariant culture so the command always gets a dot
        ' decimal. Offsets are scaled along with the glyphs.
        pmill.DoCommand("DRAW PATTERN '" & TextName & "'" & vbNewLine & _
        "UNDRAW PATTERN '" & TextName & "'" & vbNewLine & _
        "DRAW PATTERN '" & TextName & "'" & vbNewLine & _
        "TRANSFORM RESET" & vbNewLine & _
        "TRANSFORM TYPE SCALEALL" & vbNewLine & _
        "TRANSFORM SCALEVALUE " & CharHeight.ToString(Globalization.CultureInfo.InvariantCulture) & vbNewLine & _
        "TRANSFORM PATTERN '" & TextName & "'")

        ' The pattern is moved onto a workplane only if one was active before drawing began.
        If WorkPlaneName <> Nothing Then
            pmill.DoCommand("ACTIVATE WORKPLANE '" & WorkPlaneName & "'" & vbNewLine & _
         "TRANSFORM RESET TRANSFORM TYPE WORKPLANE TRANSFORM PATTERN '" & TextName & "'")
        End If
        'merge pattern so we can transform it
        MergePattern(pmill, TextName)

    End Sub
    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Drops the reference to the document object when the form closes.
        pmill = Nothing
    End Sub
End Class
