Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the rumba form through reflection on its hidden members, so ticks, random draws and
''' button presses are under the tests' control. xUnit builds a new instance for each test, so each
''' test starts from its own freshly shown form, which Dispose closes.
''' </summary>
Public Class RumbaTests
    Implements IDisposable

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly form As New Global.rumba.rumba()

    ' Hands out the given values in turn for Next(maxValue), then 1, so a tick's steps and spots are known.
    Private Class ScriptedRandom
        Inherits Random
        Private ReadOnly values As Queue(Of Integer)
        Public Sub New(ParamArray values As Integer())
            Me.values = New Queue(Of Integer)(values)
        End Sub
        Public Overrides Function [Next](maxValue As Integer) As Integer
            Return If(values.Count > 0, values.Dequeue(), 1)
        End Function
    End Class

    Public Sub New()
        form.Show()
        Application.DoEvents()   ' paints the window; the tests give the ticks themselves
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private ReadOnly Property Timer1 As Timer
        Get
            ' Timer1 is read with GetProperty, not GetField, because the form exposes it as a
            ' non-public property.
            Return CType(GetType(Global.rumba.rumba).GetProperty("Timer1", Hidden).GetValue(form), Timer)
        End Get
    End Property

    Private Function Field(name As String) As Integer
        ' CInt is applied to whatever the field holds, so this helper is only for numeric fields.
        Return CInt(GetType(Global.rumba.rumba).GetField(name, Hidden).GetValue(form))
    End Function

    Private Sub Script(ParamArray values As Integer())
        ' Swapping the form's rnd field means every later tick draws its values from the script.
        GetType(Global.rumba.rumba).GetField("rnd", Hidden).SetValue(form, New ScriptedRandom(values))
    End Sub

    Private Sub Tick()
        ' Calling the handler directly makes each tick synchronous and independent of the timer's
        ' interval, with the timer passed as sender.
        GetType(Global.rumba.rumba).GetMethod("Timer1_Tick", Hidden).Invoke(form, {Timer1, EventArgs.Empty})
    End Sub

    Private Sub Click(text As String, Optional times As Integer = 1)
        ' Single throws unless exactly one top-level button carries that text, so an arrow label
        ' that is missing or duplicated fails the test here.
        Dim button = form.Controls.OfType(Of Button)().Single(Function(b) b.Text = text)
        For i = 1 To times
            button.PerformClick()
        Next
    End Sub

    Private Function Cell() As Point
        Return New Point(Field("xlocate"), Field("ylocate"))
    End Function

    Private Function PixelAt(x As Integer, y As Integer) As Integer
        Using shot As New Bitmap(1, 1), g = Graphics.FromImage(shot)
            ' The pixel is copied from the screen itself, so the form must be shown and uncovered;
            ' x and y are in PictureBox1's client coordinates.
            g.CopyFromScreen(form.Controls("PictureBox1").PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            Return shot.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub Start()
        Assert.Equal(New Point(10, 9), Cell())
        Assert.Equal(0, Field("xup") + Field("xdn") + Field("yup") + Field("ydn"))
        Assert.True(Timer1.Enabled)
        Assert.Equal(1000, Timer1.Interval)
    End Sub

    <Fact>
    Public Sub WanderMovesOneCellAtMostInTenColoursAndDirtFallsInsideTheBox()
        Dim steps As New HashSet(Of Integer), colours As New HashSet(Of Integer)
        For i = 1 To 300
            Dim before = Cell()
            Tick()
            Dim now = Cell()
            steps.Add(now.X - before.X)
            steps.Add(now.Y - before.Y)
            colours.Add(Field("colorcd"))
            Assert.InRange(now.X, 0, 20)
            Assert.InRange(now.Y, 0, 18)
            Assert.InRange(Field("xgomi"), 0, 22)
            Assert.InRange(Field("ygomi"), 0, 20)
        Next
        ' Both sides are sorted sequences, so each of -1, 0 and 1 must turn up in the 300 ticks
        ' and no other step may.
        Assert.Equal({-1, 0, 1}, steps.OrderBy(Function(s) s))
        Assert.Equal(Enumerable.Range(0, 10), colours.OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub NudgesAddUpForOneStepAndStopAtTheEdges()
        Script()   ' every random step is 0
        ' Two right presses and one down press add up to (2, 1), moving (10, 9) to (12, 10); the
        ' next tick alone leaves the cell unchanged, so the presses are used up by one tick.
        Click("→", 2) : Click("↓") : Tick()
        Assert.Equal(New Point(12, 10), Cell())
        Tick()
        Assert.Equal(New Point(12, 10), Cell())
        Click("←") : Click("↑", 2) : Tick()
        Assert.Equal(New Point(11, 8), Cell())
        ' Thirty presses would move the cell far past the edge, but it stops at (0, 0), and later
        ' at (20, 18).
        Click("←", 30) : Click("↑", 30) : Tick()
        Assert.Equal(New Point(0, 0), Cell())
        Click("→", 30) : Click("↓", 30) : Tick()
        Assert.Equal(New Point(20, 18), Cell())
    End Sub

    <Fact>
    Public Sub DirtComesEveryTenthTickAndTheBallWipesIt()
        ' Nine ticks stand still in colour 1; the tenth steps to (9, 8) and puts dirt at (11, 10).
        Script(Enumerable.Repeat(1, 27).Concat({1, 0, 0, 11, 10}).ToArray())
        ' The 27 ones give three draws to each of these nine ticks; the tenth tick uses the last
        ' five values, ending with the dirt cell.
        For i = 1 To 9
            Tick()
            Assert.Equal(i, Field("count"))
        Next
        Assert.Equal(New Point(0, 0), New Point(Field("xgomi"), Field("ygomi")))
        Tick()
        Assert.Equal(0, Field("count"))
        Assert.Equal(New Point(11, 10), New Point(Field("xgomi"), Field("ygomi")))
        Assert.Equal(Color.Black.ToArgb(), PixelAt(113, 103))
        ' The script is used up by now, so Next returns 1 and only the presses move the ball, from
        ' (9, 8) to (10, 9); the next step takes it back to (9, 8).
        Click("→") : Click("↓") : Tick()   ' the ball covers the dirt
        Assert.Equal(Color.GreenYellow.ToArgb(), PixelAt(113, 103))
        Click("←") : Click("↑") : Tick()   ' and its white erase wipes it
        Assert.Equal(Color.White.ToArgb(), PixelAt(113, 103))
    End Sub
End Class
