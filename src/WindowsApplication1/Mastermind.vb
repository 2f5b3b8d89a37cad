Namespace WindowsApplication1
Public Class Mastermind
    ''' <summary>
    ''' beurt is the number of the row being played, 1 to 10. A value of 0 means no code has been
    ''' drawn yet, so the next GO click sets up a puzzle instead of scoring a row.
    ''' </summary>
    Dim beurt As Integer
    Dim button As Integer
    ''' <summary>
    ''' knopkleur holds the colour index (into Colours) of each guess button, indexed by the number
    ''' in the button's name, 1 to 40. Row r uses entries 4r-3 to 4r.
    ''' </summary>
    Dim knopkleur(41) As Integer
    ''' <summary>
    ''' Elements 1 to 4 hold the secret, each an index into Colours; element 0 is unused.
    ''' </summary>
    Dim Code(5) As UInteger
    Dim Colours() As String = {"Red", "Blue", "Yellow", "Green", "Orange", "White"}
    Private Sub GO_Click(sender As System.Object, e As System.EventArgs) Handles GO.Click
        Dim Test(5) As Integer
        Dim rij, kolom, aantal, zwart, wit As Integer
        If beurt >= 1 Then
            ' This is the first button of the current row. Turn 3 gives (3-1)*4+1 = 9, so buttons
            ' 9 to 12 are read and feedback pegs 49 to 52 are filled.
            rij = ((beurt - 1) * 4) + 1
            zwart = 0
            wit = 0
            Test(1) = knopkleur(rij)
            Test(2) = knopkleur(rij + 1)
            Test(3) = knopkleur(rij + 2)
            Test(4) = knopkleur(rij + 3)

            'Reality check as you can only enter 1 colour once
            For aantal = 1 To 3
                For kolom = aantal + 1 To 4
                    ' NewGame sets every knopkleur entry to 5, so a row with two untouched buttons
                    ' also counts as a repeat and the click does nothing.
                    If Test(aantal) = Test(kolom) Then Exit Sub
                Next kolom
            Next aantal

            'Firstly black, then white
            For aantal = 1 To 4
                For kolom = 1 To 4
                    ' Each code colour counts as white wherever it appears in the guess, and an
                    ' exact hit below turns that white into black. Because neither code nor guess
                    ' repeats a colour, each code position adds at most one. Code 0,1,2,3 against
                    ' guess 0,2,1,5 gives zwart 1 and wit 2.
                    If Code(aantal) = Test(kolom) Then
                        wit = wit + 1
                    End If
                Next kolom
                If Code(aantal) = Test(aantal) Then
                    zwart = zwart + 1
                    wit = wit - 1
                End If
            Next aantal

            If zwart > 0 Then
                For aantal = rij To rij + zwart - 1
                    ' Feedback pegs are the buttons numbered 40 above the row's guess buttons.
                    ' Black pegs are placed first from the left, and white pegs follow them.
                    Me.Controls.Item("button" & aantal + 40).BackColor = Color.Black
                    Me.Controls.Item("button" & aantal + 40).Visible = True
                Next aantal
            End If

            If wit > 0 Then
                For aantal = rij + zwart To rij + zwart + wit - 1
                    Me.Controls.Item("button" & aantal + 40).BackColor = Color.White
                    Me.Controls.Item("button" & aantal + 40).Visible = True
                Next aantal
            End If

            If zwart = 4 Then
                ' As after the tenth row, the taller form shows the code.
                Me.Height = 591
                cmdNew.Text = "Code Broken!"
                Exit Sub
            End If

            'disable & invis current options
            For aantal = rij To rij + 3
                Me.Controls.Item("button" & aantal).Enabled = False
            Next aantal

            ' The tenth row was the last: the game is over and the code is shown.
            If beurt = 10 Then
                Me.Height = 591
                Exit Sub
            End If

            'enable & vis new options
            For aantal = rij + 4 To rij + 7
                ' rij+4 is the first button of the next turn, so only the following row becomes
                ' usable.
                Me.Controls.Item("button" & aantal).Visible = True
                Me.Controls.Item("button" & aantal).Enabled = True
            Next aantal

            beurt = beurt + 1
        Else

            '1st time procedure- set up the puzzle - the user doesn't know colours in code
            kolom = 4
            ' kolom starts at 4 only to enter the loop. Inside, it counts equal pairs, and the
            ' draw repeats until there are none, giving four different colours.
            While kolom <> 0

                kolom = 0
                For aantal = 1 To 4
                    Randomize()
                    ' Rnd returns a value in [0,1), so this yields 0 to 5, always a valid index
                    ' into Colours.
                    Code(aantal) = Int(Rnd() * 6)
                Next aantal

                'Run correctness check - make sure there isn't more than 1 of a colour - start with Button 1
                For aantal = 1 To 3
                    For rij = aantal + 1 To 4
                        If Code(aantal) = Code(rij) Then kolom = (kolom + 1)
                    Next rij
                Next aantal
            End While

            For aantal = 1 To 4
                ' The code's colours go on cmdC1 to cmdC4 now, but they are revealed only when the
                ' form is made taller at the end.
                Me.Controls.Item("cmdC" & aantal).BackColor = Color.FromName(Colours(Code(aantal)))
            Next aantal

            '1st time - user can press any of first 4  just points to first square
            For aantal = 1 To 4
                Me.Controls.Item("button" & aantal).Visible = True
                Me.Controls.Item("button" & aantal).Enabled = True
            Next aantal

            ' beurt becomes 1, so the next click scores row 1.
            beurt = beurt + 1

        End If
    End Sub

    ''' <summary>
    ''' Activated is raised each time the form regains focus; only the first time, before a code is
    ''' drawn, does it start a game, so a return to the window keeps the game.
    ''' </summary>
    Private Sub Mastermind_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        If beurt > 0 Then Exit Sub
        ' NewGame resets beurt to 0, so the click that follows draws a fresh code and opens row 1.
        NewGame()
        GO.PerformClick()
    End Sub

    Private Sub ClickButton(sender As Object, e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button18.Click, Button17.Click, Button16.Click, Button15.Click, Button14.Click, Button13.Click, Button12.Click, Button11.Click, Button27.Click, Button26.Click, Button25.Click, Button24.Click, Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button19.Click, Button34.Click, Button33.Click, Button32.Click, Button31.Click, Button30.Click, Button29.Click, Button28.Click, Button40.Click, Button39.Click, Button38.Click, Button37.Click, Button36.Click, Button35.Click

        Dim ptrnaam As String
        Dim pkleurgetal As Integer
        ptrnaam = CType(sender, System.Windows.Forms.Button).Name
        ' This strips the six characters of "Button" and leaves the number, so "Button17" gives
        ' 17.
        ptrnaam = ptrnaam.Remove(0, 6)
        button = CInt(ptrnaam)

        ' These lines find the index of the button's current colour. A gray button matches none of
        ' them and leaves the index at 0.
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(0)) Then pkleurgetal = 0
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(1)) Then pkleurgetal = 1
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(2)) Then pkleurgetal = 2
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(3)) Then pkleurgetal = 3
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(4)) Then pkleurgetal = 4
        If Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(5)) Then pkleurgetal = 5

        ' Steps to the next colour, wrapping White (5) back to Red (0). A gray button therefore
        ' turns Blue on its first click.
        pkleurgetal = pkleurgetal + 1
        pkleurgetal = pkleurgetal Mod 6

        Select Case pkleurgetal
            Case 0
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(0))
                ' GO scores knopkleur, not the displayed colour, so both are set together.
                knopkleur(button) = 0
            Case 1
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(1))
                knopkleur(button) = 1
            Case 2
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(2))
                knopkleur(button) = 2
            Case 3
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(3))
                knopkleur(button) = 3
            Case 4
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(4))
                knopkleur(button) = 4
            Case 5
                Me.Controls.Item("button" & button).BackColor = Color.FromName(Colours(5))
                knopkleur(button) = 5
        End Select

    End Sub

    Private Sub cmdNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdNew.Click
        NewGame()
        GO.PerformClick()
    End Sub

    Function NewGame()
        Dim rij As Integer
        ' With beurt at 0, the next GO click draws a new code.
        beurt = 0
        Me.Height = 541
        cmdNew.Text = "New Game..."
        For rij = 1 To 40
            Me.Controls.Item("button" & rij).Visible = False
            Me.Controls.Item("button" & rij).Enabled = False
            Me.Controls.Item("button" & rij).Text = " "
            ' Feedback pegs 41 to 80 are hidden along with the guess buttons they belong to.
            Me.Controls.Item("button" & rij + 40).Visible = False
            Me.Controls.Item("button" & rij + 40).Enabled = False
            ' Every guess button starts at index 5 while it is shown gray.
            knopkleur(rij) = 5
            Me.Controls.Item("button" & rij).BackColor = Color.Gray
        Next rij
        For rij = 1 To 4
            ' Black covers the old code colours until the next draw replaces them.
            Me.Controls.Item("cmdC" & rij).BackColor = Color.Black
        Next rij
    End Function


    Private Sub Mastermind_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub
End Class
End Namespace
