' One test a job of ../shared/JOBS.md, through Form1 as the program makes and loads it. Speak's
' stand-in writes each announcement as a line to standard output, which the tests read.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class JobTests
    Implements IDisposable

    Private ReadOnly spoken As New StringWriter()
    Private ReadOnly console As TextWriter = System.Console.Out
    Private ReadOnly icon As New Start.Form1()

    Public Sub New()
        System.Console.SetOut(spoken)
        icon.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System.Console.SetOut(console)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            form.Dispose()
        Next
    End Sub

    Private Function Said() As String()
        Return spoken.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Function Item(name As String) As ToolStripMenuItem
        Return icon.ContextMenuStrip.Items(name)
    End Function

    <Fact>
    Public Sub StartPlacesTheIconAndForm5AndAnnounces()
        Dim bounds = Screen.PrimaryScreen.Bounds
        Assert.Equal(CInt(0.6 * bounds.Width), icon.Left)
        Assert.Equal(CInt(0.2 * bounds.Height), icon.Top)
        Assert.Equal(Environment.UserName, Item("ToolStripMenuItem3").Text)
        Assert.Equal("Exit Start Program", Item("ExitProgramToolStripMenuItem").Text)
        Dim form5 = Application.OpenForms.OfType(Of Start.Form5)().Single()
        Assert.True(form5.Visible)
        Assert.Equal(icon.Left, form5.Left)
        Assert.Equal(CInt(icon.Top - 1.5 * icon.Height), form5.Top)
        Assert.Equal({"this is the start program"}, Said())
    End Sub
End Class
