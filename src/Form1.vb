' Runs a two-player disc-flipping game on an 8×8 grid. The player to move drags a disc from a side
' picture box onto the board, and any opponent discs enclosed in a straight line are turned over.
' Paint sets up the board on the first paint, or after a game has ended. MouseDown and MouseMove
' track the drag, and MouseUp commits the move if the dropped square is marked playable for the
' current player. MouseUp then calls linecancel, which flips discs and passes the turn, then calls
' setplayable to mark the next player's legal squares. All state lives in shared fields: brickwall
' holds disc owners, playable holds legal squares, and bmp6 is the board image the drawing methods
' paint into.
Imports System.Threading

Public Class Form1


    ''' <summary>
    ''' md2 is true between MouseDown and MouseUp, gover is set when a game ends, and sqrOK records
    ''' that at least one disc was turned during the current linecancel call.
    ''' </summary>
    Dim md2, sqrOK, box4click, gover As Boolean
    Dim started As Boolean = False
    Dim x2, y2, x3, y3, stepno, upx, upy, score, hscore, nextx, nexty As Integer
    ''' <summary>
    ''' movtylex/movtyley hold the eight direction offsets at indices 1 to 8. rowx/coly are the
    ''' 1-based board square under the dragged disc.
    ''' </summary>
    Dim movtylex(10), movtyley(10), mx2, my2, i, j, k, l, rowx, coly, cxlx, cxly, stx2, sty2 As Object
    Dim px, py, m, n, movingx, movingy, countn As Integer
    Dim movfactor, changeplay, score1, score2, competitor As Integer
    ''' <summary>
    ''' Only indices 1 to 8 are game squares, holding 0 for empty or 1/2 for the owning player. The
    ''' array bounds run 0 to 10, so the ring at 0 and 9 can be read without error and is never
    ''' written, so it stays 0.
    ''' </summary>
    Dim brickwall(10, 10) As Integer
    Dim playable(10, 10) As Integer
    Dim player As Integer = 1
    Dim trate As Object

    Dim bmp3, bmp4, bmp5, bmp1, bmp2, bmp9 As Bitmap
    ''' <summary>
    ''' Board bitmap in which square n starts at pixel n*80-77, so square 1 is at 3 and square 8 is
    ''' at 563.
    ''' </summary>
    Dim bmp6 As New Bitmap(641, 641)


    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Setup runs on the first paint only, unless the flags checked at the end of the loop ask
        ' for it again.
        Dim resetBoard As Boolean = (started = False)

        Do
            If resetBoard Then
                Dim g3 As Graphics = Graphics.FromImage(bmp6)
                TextBox3.Text = ""
                player = 1

                'initial set-up
                ' identify the eight different movement direction
                movtylex(1) = -1
                movtyley(1) = -1
                movtylex(2) = 0
                movtyley(2) = -1
                movtylex(3) = 1
                movtyley(3) = -1
                movtylex(4) = 1
                movtyley(4) = 0
                movtylex(5) = -1
                movtyley(5) = 0

                ' The directions are ordered as the three with y -1, then right, left, then the
                ' three with y +1. linecancel and setplayable walk them by index k.
                movtylex(6) = -1
                movtyley(6) = 1
                movtylex(7) = 0
                movtyley(7) = 1
                movtylex(8) = 1
                movtyley(8) = 1

                PictureBox1.Location = New Point(220, 5)


                bmp5 = My.Resources.brick888                ' black and red
                bmp4 = My.Resources.brick886
                bmp3 = My.Resources.brick884                ' black and yellow
                bmp1 = My.Resources.brick88                 ' black and black
                bmp2 = My.Resources.brick882                ' yellow and red

                ' The empty board image is drawn at the origin, covering any discs from a previous
                ' game.
                g3.DrawImage(bmp1, 0, 0)

                ' Each player starts with the two centre discs placed below.
                score1 = 2
                score2 = 2
                TextBox1.Text = score1
                TextBox2.Text = score2

                ' Only the playing area is cleared, and the border ring stays 0.
                For i = 1 To 8
                    For j = 1 To 8
                        brickwall(i, j) = 0
                    Next j
                Next i


                ' Player 1 owns the (4,4)/(5,5) diagonal and player 2 owns the other diagonal.
                brickwall(4, 4) = 1
                brickwall(5, 5) = 1
                brickwall(4, 5) = 2
                brickwall(5, 4) = 2

                ' These are the legal first moves for player 1. For example, (5,3) looks along +y
                ' over player 2's (5,4) to player 1's (5,5).
                playable(5, 3) = 1
                playable(3, 5) = 1
                playable(4, 6) = 1
                playable(6, 4) = 1

                ' 323 = 5*80-77 and 163 = 3*80-77, so this hint marker lands on square (5,3),
                ' matching playable(5,3).
                x3 = 323
                y3 = 163
                g3.DrawImage(bmp4, x3, y3)
                x3 = 163
                y3 = 323
                g3.DrawImage(bmp4, x3, y3)
                x3 = 243
                y3 = 403
                g3.DrawImage(bmp4, x3, y3)
                x3 = 403
                y3 = 243
                g3.DrawImage(bmp4, x3, y3)

                ' The centre discs are drawn: bmp2 for player 1 at (4,4) and (5,5), and bmp3 for
                ' player 2 at (5,4) and (4,5).
                x3 = 243
                y3 = 243
                g3.DrawImage(bmp2, x3, y3)
                x3 = 323
                y3 = 323
                g3.DrawImage(bmp2, x3, y3)
                x3 = 323
                y3 = 243
                g3.DrawImage(bmp3, x3, y3)
                x3 = 243
                y3 = 323
                g3.DrawImage(bmp3, x3, y3)


                ' player was just set to 1, so the side box shows player 1's disc.
                Select Case player
                    Case Is = 1
                        PictureBox2.Image = bmp2

                    Case Is = 2
                        PictureBox2.Image = bmp3

                End Select

                PictureBox1.Image = bmp6
            End If

            ' After the body runs, the loop repeats the setup within the same paint if a game
            ' ended or both players had to pass.
            started = True
            resetBoard = False
            If gover = True Then
                gover = False
                resetBoard = True
            ElseIf changeplay > 1 Then
                changeplay = 0
                gover = False
                resetBoard = True
            End If
        Loop While resetBoard

    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp

        md2 = False
        Me.Cursor = Cursors.Arrow
        Dim g As Graphics = Graphics.FromImage(bmp6)
        bmp3 = My.Resources.brick884
        bmp9 = My.Resources.brick889
        bmp2 = My.Resources.brick882

        Select Case player
            Case Is = 1
                PictureBox2.Image = bmp2

            Case Is = 2
                PictureBox2.Image = bmp3

        End Select
        ' rowx/coly come from the last MouseMove of the drag. A drop beyond the board edge gives
        ' values outside 1 to 8 and places nothing.
        If rowx > 0 And rowx < 9 And (coly > 0 And coly < 9) Then
            ' Only a square marked for the current player accepts the disc. Otherwise the disc
            ' just returns to its resting spot.
            If playable(rowx, coly) = player Then
                playable(rowx, coly) = 0
                ' Converts the square to pixels, so square 3 becomes 163.
                px = rowx * 80 - 77
                py = coly * 80 - 77
                Select Case player
                    Case Is = 1
                        score1 = score1 + 1
                        g.DrawImage(bmp2, px, py)
                        PictureBox1.Image = bmp6
                    Case Is = 2
                        score2 = score2 + 1
                        g.DrawImage(bmp3, px, py)
                        PictureBox1.Image = bmp6
                End Select

                ' The placed disc is recorded before linecancel, which searches outward from it
                ' for the player's own discs.
                brickwall(rowx, coly) = player
                ' Every other hint marker is painted over with bmp9, because setplayable will mark
                ' fresh squares for the next player.
                For i = 1 To 8
                    For j = 1 To 8
                        If playable(i, j) <> 0 Then
                            playable(i, j) = 0
                            px = i * 80 - 77
                            py = j * 80 - 77
                            g.DrawImage(bmp9, px, py)
                            PictureBox1.Image = bmp6
                        End If
                    Next j
                Next i

                PictureBox2.Location = New Point(1000, 100)

                linecancel()

                ' On game over, linecancel has already written the final scores, so the text box
                ' update below is skipped.
                If gover = True Then Exit Sub

            End If
        End If

        PictureBox2.Location = New Point(1000, 100)
        Select Case player
            Case Is = 1
                PictureBox2.Image = bmp2

            Case Is = 2
                PictureBox2.Image = bmp3

        End Select

        TextBox1.Text = score1
        TextBox2.Text = score2
        g.Dispose()

    End Sub
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

        md2 = True
        ' The starting positions of the box and the cursor are kept so that MouseMove can move the
        ' box by the cursor's displacement.
        x2 = PictureBox2.Location.X
        y2 = PictureBox2.Location.Y
        stx2 = Cursor.Position.X
        sty2 = Cursor.Position.Y
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If md2 = True Then

            mx2 = Cursor.Position.X
            my2 = Cursor.Position.Y
            ' The square is taken from the box's current offset from the board plus 30, in
            ' 80-pixel steps. For example, an offset of 180 gives Int(210/80)+1 = 3. The box
            ' position used is the one from the previous event.
            rowx = Int((PictureBox2.Location.X - PictureBox1.Location.X + 30) / 80) + 1
            coly = Int((PictureBox2.Location.Y - PictureBox1.Location.Y + 30) / 80) + 1

            ' Keep the cursor inside 220..980 by 40..690 from the form's corner so the disc stays
            ' near the board.
            If mx2 < Me.Left + 220 Then mx2 = Me.Left + 220
            If mx2 > Me.Left + 980 Then mx2 = Me.Left + 980
            If my2 < Me.Top + 40 Then my2 = Me.Top + 40
            If my2 > Me.Top + 690 Then my2 = Me.Top + 690

            ' Set it only when the clamp moved the point: under Mono, setting it raises another
            ' MouseMove even where the cursor already is.
            If mx2 <> Cursor.Position.X Or my2 <> Cursor.Position.Y Then Cursor.Position = New Point(mx2, my2)

            ' The box moves by however far the cursor has travelled since MouseDown.
            PictureBox2.Location = New Point(x2 + mx2 - stx2, y2 + my2 - sty2)

        End If

    End Sub

    Sub linecancel()

        Dim g As Graphics = Graphics.FromImage(bmp6)
        bmp2 = My.Resources.brick882
        bmp3 = My.Resources.brick884

        ' competitor is the other player, 2 when player is 1 and 1 when player is 2.
        competitor = player + 1
        If competitor > 2 Then competitor = 1
        '8 direction movemnet
        For k = 1 To 8
            movfactor = 1
            ' A direction counts only if the first neighbour belongs to the competitor.
            nextx = movtylex(k) * movfactor + rowx
            nexty = movtyley(k) * movfactor + coly
            ' check whether first square is ok to move,no need move if > 1, must have competitor's disc and not border

            If nextx >= 1 And nextx <= 8 Then
                If nexty >= 1 And nexty <= 8 Then
                    If brickwall(nextx, nexty) = competitor Then
                        ' Walks further along the line: competitor discs extend it, an own disc
                        ' closes it and flips everything between, and an empty square or the edge
                        ' abandons it. For example, from (3,4) going right over 2, 2 to a 1 at
                        ' (6,4), movfactor becomes 3 and squares (4,4) and (5,4) flip.
                        Do
                            movfactor = movfactor + 1
                            nextx = movtylex(k) * movfactor + rowx
                            nexty = movtyley(k) * movfactor + coly
                            If nextx < 1 Or nextx > 8 Then
                                Exit Do
                            ElseIf nexty < 1 Or nexty > 8 Then
                                Exit Do
                            ElseIf brickwall(nextx, nexty) = competitor Then
                            ElseIf brickwall(nextx, nexty) = player Then
                                For i = 1 To movfactor - 1
                                    nextx = movtylex(k) * i + rowx
                                    nexty = movtyley(k) * i + coly

                                    'draw competitor disc  movfactor-1 times to self
                                    x3 = nextx * 80 - 77
                                    y3 = nexty * 80 - 77

                                    ' Each flip moves one point from the competitor to the player,
                                    ' so flips leave the sum unchanged and it counts the discs on
                                    ' the board.
                                    Select Case player
                                        Case Is = 1
                                            score1 = score1 + 1
                                            score2 = score2 - 1
                                            g.DrawImage(bmp2, x3, y3)
                                        Case Is = 2
                                            score1 = score1 - 1
                                            score2 = score2 + 1
                                            g.DrawImage(bmp3, x3, y3)

                                    End Select
                                    If score1 + score2 > 64 Then
                                        TextBox3.Text = " Game Over ..... "

                                        TextBox1.Text = score1
                                        TextBox2.Text = score2
                                        ' Clearing started and setting gover make the next Paint
                                        ' rebuild the board.
                                        started = False
                                        gover = True
                                        ' The prompt asks whether to start a new game. Its answer
                                        ' is not read, and the board resets on the next paint
                                        ' either way.
                                        InputBox(" 繼續新一局 > yes or no   " & nextx)
                                        Exit Sub
                                    Else
                                        brickwall(nextx, nexty) = player
                                        PictureBox1.Image = bmp6
                                        ' The turn passes below only if some disc turned in this
                                        ' call.
                                        sqrOK = True
                                    End If


                                Next i
                                Exit Do
                            Else
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            End If
        Next k

        If sqrOK = True Then
            sqrOK = False
            player = player + 1

            If player > 2 Then player = 1

        End If

        ' The legal squares are recomputed for whoever moves next.
        setplayable()
        g.Dispose()

    End Sub
    Sub setplayable()

        Dim g As Graphics = Graphics.FromImage(bmp6)

        bmp4 = My.Resources.brick886
        bmp5 = My.Resources.brick888
        ' Counts passes within this call: one means a single pass, two means neither player can
        ' move.
        changeplay = 0

        ' When reached from MouseUp, rowx/coly are in range, so this loop repeats until a playable
        ' square is found or both players have passed.
        While rowx > 0 And rowx < 9 AndAlso (coly > 0 And coly < 9)

            For i = 1 To 8
                For j = 1 To 8
                    playable(i, j) = 0
                Next j
            Next i

            competitor = player + 1
            If competitor > 2 Then competitor = 1
            For i = 1 To 8
                For j = 1 To 8
                    If brickwall(i, j) = 0 Then
                        For k = 1 To 8
                            movfactor = 1
                            ' i+movtylex(k) can reach 0 or 9. This stays inside the array bounds
                            ' and reads the empty border, so no line starts there.
                            If brickwall(i + movtylex(k), j + movtyley(k)) = competitor Then
                                Do
                                    movfactor = movfactor + 1
                                    ' mx2/my2 serve as scratch here. MouseMove overwrites them on
                                    ' the next drag before use.
                                    mx2 = i + movtylex(k) * movfactor
                                    my2 = j + movtyley(k) * movfactor
                                    If mx2 > 8 Or mx2 < 1 Then
                                        Exit Do
                                    ElseIf my2 > 8 Or my2 < 1 Then
                                        Exit Do
                                    ElseIf brickwall(mx2, my2) = competitor Then
                                    ElseIf brickwall(mx2, my2) = player Then
                                        ' The square is marked for the player and gets a hint
                                        ' marker: bmp4 for player 1, bmp5 for player 2.
                                        playable(i, j) = player

                                        x3 = i * 80 - 77
                                        y3 = j * 80 - 77
                                        Select Case player
                                            Case Is = 1
                                                g.DrawImage(bmp4, x3, y3)
                                            Case Is = 2
                                                g.DrawImage(bmp5, x3, y3)
                                        End Select
                                        PictureBox1.Image = bmp6
                                        Exit Do
                                    Else
                                        Exit Do
                                    End If
                                Loop
                            End If

                        Next k
                    End If

                Next j
            Next i

            For i = 1 To 8
                For j = 1 To 8
                    ' One legal square is enough, so the current player keeps the turn.
                    If playable(i, j) > 0 Then Exit While

                Next j
            Next i

            changeplay = changeplay + 1
            If changeplay > 1 Then
                ' changeplay is left at 2, and Paint treats a value above 1 as a reason to reset
                ' the board.
                TextBox3.Text = " Game stop ! No sqaure to go. "
                Exit While
            Else
                Select Case player
                    Case Is = 1
                        TextBox1.Text = " No square to go.  Pass ! "

                    Case Is = 2
                        TextBox2.Text = " No square to go.  Pass ! "
                End Select
            End If

            ' After a pass the turn goes to the other player, and the loop rechecks the board for
            ' them.
            player = player + 1
            If player > 2 Then player = 1
            ' Shows the pass notice, then blocks the UI thread for two seconds before checking the
            ' other player.
            Application.DoEvents()
            Thread.Sleep(2000)
        End While
        g.Dispose()

    End Sub
End Class
