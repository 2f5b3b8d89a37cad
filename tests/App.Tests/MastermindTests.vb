''' <summary>
''' The jobs of the Visual Basic Mastermind, through its form as the program starts it.
''' </summary>
Public NotInheritable Class MastermindTests
    Implements IDisposable

    ''' <summary>
    ''' The order matters: Code reads a colour as its index here, and in Zet k clicks on a grey peg
    ''' give Kleuren(k Mod 6), so 1 gives Blue and 6 gives Red.
    ''' </summary>
    Private ReadOnly Kleuren As String() = {"Red", "Blue", "Yellow", "Green", "Orange", "White"}
    ''' <summary>
    ''' Each test builds its own form, and Dispose closes it again.
    ''' </summary>
    Private ReadOnly venster As New Mastermind()

    Public Sub New()
        venster.Show()
        Activeer()
    End Sub

    ''' <summary>A window manager activates the window it shows; Xvfb runs none, so the test raises it.</summary>
    Private Sub Activeer()
        ' OnActivated is protected, so reflection calls it to raise the Activated event, and
        ' DoEvents then runs the messages this queues.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(venster, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        venster.Dispose()
    End Sub

    Private Function Knop(naam As String) As Button
        Return CType(venster.Controls(naam), Button)
    End Function

    ''' <summary>The code, as the four buttons below the rows show it.</summary>
    Private Function Code() As Integer()
        ' A colour missing from Kleuren, such as Gray, reads as -1, which V1 checks against.
        Return Enumerable.Range(1, 4).Select(Function(i) Array.IndexOf(Kleuren, Knop("cmdC" & i).BackColor.Name)).ToArray()
    End Function

    ''' <summary>Clicks each peg of the row until it shows the colour: a grey peg gives Blue first.</summary>
    Private Sub Zet(rij As Integer, ParamArray kleur As Integer())
        For kolom = 0 To 3
            For klik = 1 To If(kleur(kolom) = 0, 6, kleur(kolom))
                ' Pegs are numbered row by row, so row 2, column 0 is Button5 and row 10 holds
                ' Button37 to Button40.
                Knop("Button" & ((rij - 1) * 4 + kolom + 1)).PerformClick()
            Next
        Next
    End Sub

    Private Function Lichten(rij As Integer) As String()
        ' Lights for row 1 are Button41 to Button44, and for row 10 Button77 to Button80; hidden
        ' lights are left out, so a row scored with three lights gives three names.
        Return Enumerable.Range((rij - 1) * 4 + 41, 4).Select(Function(i) Knop("Button" & i)).
            Where(Function(b) b.Visible).Select(Function(b) b.BackColor.Name).ToArray()
    End Function

    <Fact>
    Public Sub V1_ActivatingStartsAGameWithAHiddenCodeOfFourDifferentColours()
        Assert.Equal(4, Code().Distinct().Count())
        Assert.DoesNotContain(-1, Code())
        Assert.All(Enumerable.Range(1, 4), Sub(i) Assert.True(Knop("Button" & i).Visible AndAlso Knop("Button" & i).Enabled))
        Assert.False(Knop("Button5").Visible)
        ' The client area ends above cmdC1, so the code buttons lie outside the visible window.
        Assert.True(venster.ClientSize.Height <= Knop("cmdC1").Top)

        ' A return to the window keeps the game.
        Dim c = Code()
        Knop("Button1").PerformClick()
        Activeer()
        Assert.Equal(c, Code())
        Assert.Equal("Blue", Knop("Button1").BackColor.Name)
    End Sub

    <Fact>
    Public Sub V2_EachClickOnAPegGivesTheNextColour()
        Dim gezien As New List(Of String)
        For klik = 1 To 7
            Knop("Button1").PerformClick()
            gezien.Add(Knop("Button1").BackColor.Name)
        Next
        Assert.Equal({"Blue", "Yellow", "Green", "Orange", "White", "Red", "Blue"}, gezien)
    End Sub

    <Fact>
    Public Sub V3_GoScoresTheRowWithLightsAndFourBlackBreaksTheCode()
        Dim c = Code()
        ' The code has four different colours out of six, so at least two indexes are free and
        ' First always finds one.
        Dim vreemd = Enumerable.Range(0, 6).First(Function(k) Not c.Contains(k))
        ' Only c(2) is in place, giving one Black; c(1) and c(0) are swapped, giving two White;
        ' vreemd is not in the code and gives no light.
        Zet(1, c(1), c(0), c(2), vreemd)
        Knop("GO").PerformClick()
        Assert.Equal({"Black", "White", "White"}, Lichten(1))
        Assert.False(Knop("Button1").Enabled)
        Assert.True(Knop("Button5").Visible AndAlso Knop("Button5").Enabled)

        Zet(2, c)
        Knop("GO").PerformClick()
        Assert.Equal({"Black", "Black", "Black", "Black"}, Lichten(2))
        Assert.Equal("Code Broken!", Knop("cmdNew").Text)
        ' After the code is broken, the window grows to show the code row.
        Assert.True(venster.ClientSize.Height >= Knop("cmdC1").Bottom)
    End Sub

    <Fact>
    Public Sub TheTenthRowEndsTheGameAndShowsTheCode()
        Dim c = Code()
        Dim vreemd = Enumerable.Range(0, 6).First(Function(k) Not c.Contains(k))
        For rij = 1 To 10
            Zet(rij, c(1), c(0), c(2), vreemd)
            Knop("GO").PerformClick()
        Next
        Assert.Equal({"Black", "White", "White"}, Lichten(10))
        ' By the numbering in Zet and Lichten, Button37 is the first peg of row 10 and Button41
        ' the first light of row 1.
        Assert.False(Knop("Button37").Enabled OrElse Knop("Button41").Enabled)
        Assert.True(venster.ClientSize.Height >= Knop("cmdC1").Bottom)
        ' A further GO after the game ends must not throw.
        Knop("GO").PerformClick()
    End Sub

    <Fact>
    Public Sub GoDoesNotScoreARowThatRepeatsAColour()
        ' Untouched pegs all count as White.
        Knop("GO").PerformClick()
        ' This gives Blue, Blue, Yellow, Green, with Blue repeated.
        Zet(1, 1, 1, 2, 3)
        Knop("GO").PerformClick()
        Assert.Empty(Lichten(1))
        Assert.False(Knop("Button5").Visible)
        Assert.True(Knop("Button1").Enabled)
    End Sub

    <Fact>
    Public Sub V4_NewGameStartsOver()
        ' This gives Red, Blue, Yellow, Green, a row with no repeats, so GO scores it before New
        ' Game resets the board.
        Zet(1, 0, 1, 2, 3)
        Knop("GO").PerformClick()
        Knop("cmdNew").PerformClick()
        Assert.Equal("New Game...", Knop("cmdNew").Text)
        Assert.True(Knop("cmdNew").Bottom <= venster.ClientSize.Height)
        Assert.Equal(Color.Gray, Knop("Button1").BackColor)
        Assert.True(Knop("Button1").Enabled)
        Assert.False(Knop("Button5").Visible)
        Assert.Empty(Lichten(1))
        Assert.Equal(4, Code().Distinct().Count())
    End Sub
End Class
