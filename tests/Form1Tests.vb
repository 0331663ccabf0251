''' <summary>
''' Plays real games through Form1 as the program joins it: the form is shown and painted, and a
''' drop goes through PictureBox2_MouseUp with rowx and coly set as PictureBox2_MouseMove leaves
''' them. Boards read as rows 1 to 8 joined by "/", one digit a square from column 1 to 8.
''' </summary>
Public Class Form1Tests

    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    Private Const Opening As String = "00000000/00000000/00000000/00012000/00021000/00000000/00000000/00000000"
    Private Const RedOpeningHints As String = "00000000/00000000/00001000/00000100/00100000/00010000/00000000/00000000"

    Private Shared Function Read(f As Form1, name As String) As Object
        Return GetType(Form1).GetField(name, Hidden).GetValue(f)
    End Function

    Private Shared Sub Handle(f As Form1, name As String)
        GetType(Form1).GetMethod(name, Hidden).Invoke(f, New Object() {Nothing, Nothing})
        Application.DoEvents()
    End Sub

    Private Shared Function Rows(f As Form1, name As String) As String
        Dim grid = CType(Read(f, name), Integer(,))
        Dim text = ""
        For y = 1 To 8
            For x = 1 To 8
                text &= grid(x, y)
            Next
            If y < 8 Then text &= "/"
        Next
        Return text
    End Function

    Private Shared Function Scores(f As Form1) As String
        Return f.Controls("TextBox1").Text & " " & f.Controls("TextBox2").Text
    End Function

    Private Shared Function NewGame() As Form1
        Dim f As New Form1()
        f.Show()
        f.Refresh()
        Return f
    End Function

    Private Shared Sub Drop(f As Form1, ParamArray squares As Integer())
        For s = 0 To squares.Length - 1 Step 2
            GetType(Form1).GetField("rowx", Hidden).SetValue(f, squares(s))
            GetType(Form1).GetField("coly", Hidden).SetValue(f, squares(s + 1))
            Handle(f, "PictureBox2_MouseUp")
        Next
    End Sub

    Private Shared Sub Drag(f As Form1, column As Integer, row As Integer)
        Cursor.Position = f.Controls("PictureBox2").PointToScreen(New Point(39, 39))
        Handle(f, "PictureBox2_MouseDown")
        ' The second move reads the square that the first one left the disc on.
        Dim target = f.Controls("PictureBox1").PointToScreen(New Point(column * 80 - 77 + 39, row * 80 - 77 + 39))
        For Each p In {target, target + New Size(2, 2)}
            Cursor.Position = p
            Handle(f, "PictureBox2_MouseMove")
        Next
        Handle(f, "PictureBox2_MouseUp")
    End Sub

    Private Shared Sub AssertOpening(f As Form1)
        Assert.Equal(Opening, Rows(f, "brickwall"))
        Assert.Equal(RedOpeningHints, Rows(f, "playable"))
        Assert.Equal("2 2", Scores(f))
        Assert.Equal(1, Read(f, "player"))
    End Sub

    <Fact>
    Public Sub StartsOnTheOpeningBoardWithRedToMove()
        Using f = NewGame()
            AssertOpening(f)
        End Using
    End Sub

    <Fact>
    Public Sub DragOntoHintFlipsTrappedDiscs()
        Using f = NewGame()
            Drag(f, 5, 3)
            Assert.Equal("00000000/00000000/00001000/00011000/00021000/00000000/00000000/00000000", Rows(f, "brickwall"))
            Assert.Equal("4 1", Scores(f))
            Assert.Equal(2, Read(f, "player"))
            Assert.Equal("00000000/00000000/00020200/00000000/00000200/00000000/00000000/00000000", Rows(f, "playable"))

            ' Yellow (4,3), then red (3,3) flips (4,3) and (4,4) in two directions at once.
            Drop(f, 4, 3, 3, 3)
            Assert.Equal("00000000/00000000/00111000/00011000/00021000/00000000/00000000/00000000", Rows(f, "brickwall"))
            Assert.Equal("6 1", Scores(f))

            ' With the form away from the screen's corner, yellow's drag onto (6,5) flips (5,5).
            f.Location = New Point(400, 350)
            Application.DoEvents()
            Drag(f, 6, 5)
            Assert.Equal("00000000/00000000/00111000/00011000/00022200/00000000/00000000/00000000", Rows(f, "brickwall"))
        End Using
    End Sub

    <Fact>
    Public Sub DropOffTheHintsChangesNothing()
        Using f = NewGame()
            ' An empty unmarked square, an occupied one, and one off the board.
            For Each square In {({1, 1}), ({4, 4}), ({0, 5})}
                Drop(f, square)
                AssertOpening(f)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PlayerWithNoSquarePasses()
        Using f = NewGame()
            Drop(f, 3, 5, 3, 6, 3, 7, 2, 7, 5, 3, 3, 8, 1, 8, 1, 6)
            ' Red has no square after yellow's 8th move, so yellow is to move again.
            Assert.Equal("8 4", Scores(f))
            Assert.Equal(2, Read(f, "player"))
            Assert.Equal("00000000/00000000/00000200/00200000/00000000/00000000/00000000/00000000", Rows(f, "playable"))
            Drop(f, 3, 4)
            Assert.Equal("6 7", Scores(f))
            Assert.Equal(1, Read(f, "player"))
        End Using
    End Sub

    <Fact>
    Public Sub GameStopsWhenNeitherCanMoveAndANewOneBegins()
        Using f = NewGame()
            Drop(f, 3, 5, 3, 4, 2, 3, 2, 6, 2, 5, 3, 6, 5, 3, 2, 4, 2, 7)
            Assert.Contains("Game stop", f.Controls("TextBox3").Text)
            Assert.Equal("13 0", Scores(f))
            f.Refresh()
            AssertOpening(f)
        End Using
    End Sub
End Class
