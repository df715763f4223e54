<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test drives frmmain as a user would: it types into the text boxes and presses the buttons.
' The input boxes and message boxes that a job opens are answered by a timer, which notes each
' dialog's title and types the next queued answer (or closes a message box).
Public Class FormTests
    Implements IDisposable

    Private Const LoadTitle = "Εισαγωγή φορτίων επί της δοκού"
    Private ReadOnly Form As New frmmain()
    Private ReadOnly Answers As New Queue(Of String)
    Private ReadOnly Titles As New List(Of String)
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, so it keeps firing while a modal dialog runs its
    ''' own message loop inside a button click; this is how dialogs opened during PerformClick get
    ''' answered.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 5}

    Public Sub New()
        Form.Show()
        Answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Dispose()
        Form.Dispose()
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        ' The most recently opened form is taken as the current dialog, and when that is the main
        ' form nothing needs answering.
        Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
        If dialog Is Form Then Exit Sub
        Titles.Add(dialog.Text)
        Dim box = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
        ' A dialog with no text box is treated as a message box and closed, and one with a text
        ' box takes the next queued answer; running out of answers makes Dequeue throw.
        If box Is Nothing Then
            dialog.Close()
        Else
            box.Text = Answers.Dequeue()
            CType(dialog.AcceptButton, Button).PerformClick()
        End If
    End Sub

    Private Function Find(ByVal name As String) As Control
        Return Form.Controls(name)
    End Function

    Private Sub Press(ByVal name As String)
        CType(Find(name), Button).PerformClick()
    End Sub

    ' Types the length and the load count, presses solve and answers each load and distance in turn.
    Private Sub Solve(ByVal length As String, ByVal count As String, ParamArray loadsAndDistances() As String)
        Find("txtlength").Text = length
        Find("txtnofloads").Text = count
        Array.ForEach(loadsAndDistances, AddressOf Answers.Enqueue)
        Press("Button1")
    End Sub

    ''' <summary>
    ''' Each grid row is written as "cell0/cell1/cell2", so for a 10 m beam with 20 kN at 4 and 10
    ''' kN at 7 the row at 4 reads 4/-5/60: 15 - 20 = -5 and 15 * 4 = 60.
    ''' </summary>
    Private Function Table() As String
        Dim grid = CType(Find("grdDiagrama"), DataGridView)
        Return String.Join(" ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) $"{r.Cells(0).Value}/{r.Cells(1).Value}/{r.Cells(2).Value}"))
    End Function

    Private Function Chart() As AxMSChart20Lib.AxMSChart
        Return CType(Find("AxMSChart1"), AxMSChart20Lib.AxMSChart)
    End Function

    ''' <summary>
    ''' The chart's DataGrid is counted from 1, with column 1 holding x and column 2 holding y.
    ''' </summary>
    Private Function Points() As String
        Dim x, y As Double
        Return String.Join(" ", Enumerable.Range(1, Chart().RowCount).Select(Function(row)
                                                                                  Chart().DataGrid.GetData(row, 1, x, 0)
                                                                                  Chart().DataGrid.GetData(row, 2, y, 0)
                                                                                  Return $"{x},{y}"
                                                                              End Function))
    End Function

    <Fact>
    Public Sub StartShowsThePictureAndHidesTheDiagramButtons()
        Assert.Equal(New Size(457, 280), CType(Find("PictureBox1"), PictureBox).Image.Size)
        Assert.False(Find("Button2").Visible)
        Assert.False(Find("Button3").Visible)
    End Sub

    <Fact>
    Public Sub SolveSortsTheLoadsAndGivesReactionsAndTable()
        ' The loads are entered as 10 at 7 then 20 at 4, but the table lists them by distance; Ay
        ' = (10*3 + 20*6)/10 = 15.
        Solve("10", "2", "10", "7", "20", "4")
        Assert.Equal("15 (kN)", Find("lblAy").Text)
        Assert.Equal("15 (kN)", Find("lblBy").Text)
        Assert.Equal("0/15/0 4/-5/60 7/-15/45 10/0/0", Table())
        Assert.True(Find("Button2").Visible And Find("Button3").Visible)
        ' A Greek user types a decimal comma.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Under el-GR the decimal separator is a comma, so "2,5" means 2.5 and the numbers in the
        ' table are written with commas: Ay = 10*7.5/10 = 7.5, and M = 7.5*2.5 = 18.75.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-GR")
        Try
            Solve("10", "1", "10", "2,5")
            Assert.Equal("0/7,5/0 2,5/-2,5/18,75 10/0/0", Table())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SolveWarnsOnMissingDataAndAsksAgainForADistanceOutsideTheBeam()
        Solve("", "2")
        Solve("10", "")
        Solve("-10", "1")
        ' Each of the three bad inputs must raise exactly one warning box.
        Assert.Equal({"Προσοχή", "Προσοχή", "Προσοχή"}, Titles)
        Titles.Clear()
        ' The distances -1 and 11 lie outside the 10 m beam and are asked for again, and only the
        ' last pair, 10 at 4, is kept: Ay = 10*6/10 = 6.
        Solve("10", "1", "10", "-1", "10", "11", "10", "4")
        Assert.Equal(3, Titles.Where(Function(t) t = LoadTitle).Count())
        Assert.Equal("6 (kN)", Find("lblAy").Text)
        Assert.Equal("0/6/0 4/-4/24 10/0/0", Table())
    End Sub

    <Fact>
    Public Sub SolveRoundsTheReactionsOnce()
        ' Three loads of 1 at 1 on a 3 m span give Ay = 3*2/3 = 2 and By = 1, while each load
        ' keeps its own row.
        Solve("3", "3", "1", "1", "1", "1", "1", "1")
        Assert.Equal("2 (kN)", Find("lblAy").Text)
        Assert.Equal("1 (kN)", Find("lblBy").Text)
        Assert.Equal("0/2/0 1/1/2 1/0/2 1/-1/2 3/0/0", Table())
    End Sub

    <Fact>
    Public Sub SolveTakesMoreThan95Loads()
        ' Loads of 1 at distances 1 to 96 give By = (96*97/2)/100 = 46.56, and the table holds 96
        ' load rows plus the two supports, 98 in all.
        Solve("100", "96", Enumerable.Range(1, 96).SelectMany(Function(i) {"1", CStr(i)}).ToArray())
        Assert.Equal(98, CType(Find("grdDiagrama"), DataGridView).RowCount)
        Assert.Equal("46.56 (kN)", Find("lblBy").Text)
    End Sub

    <Fact>
    Public Sub MomentDiagramPlotsMinusMAtEachPoint()
        Solve("10", "2", "10", "7", "20", "4")
        Press("Button2")
        Assert.Equal("Beam momment diagram", Chart().Title.Text)
        ' The plotted y is the negated moment column, so the 60 in the table becomes -60.
        Assert.Equal("0,0 4,-60 7,-45 10,0", Points())
        Assert.True(Chart().Visible)
    End Sub

    <Fact>
    Public Sub ShearDiagramStepsAtEachLoad()
        Solve("10", "2", "10", "7", "20", "4")
        Press("Button3")
        Assert.Equal("Shear force diagram", Chart().Title.Text)
        ' At each load the curve has two points with the same x, one with the shear before the
        ' step and one with the shear after it.
        Assert.Equal("0,15 4,15 4,-5 7,-5 7,-15 10,-15 10,0", Points())
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Press("Button4")
        Assert.True(Form.IsDisposed)
    End Sub
End Class
