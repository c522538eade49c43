''' <summary>
''' Drives the program's windows as a person would: sets Form1's controls, clicks its buttons and
''' answers the modal windows they open. The tests share one Form1, because under Mono a second
''' SaveFileDialog in one process throws; only the start test makes its own, and never opens its dialog.
''' </summary>
Public Class Form1Fixture
    Implements IDisposable

    Public ReadOnly Form As New Hierarchical_Score_Generator.Form1
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class Form1Tests
    Implements IClassFixture(Of Form1Fixture)

    Private ReadOnly form As Hierarchical_Score_Generator.Form1
    Private ReadOnly folder As String

    Private ReadOnly sdBoxes As TextBox()
    Private ReadOnly countBoxes As TextBox()

    Public Sub New(ByVal fixture As Form1Fixture)
        form = fixture.Form
        folder = fixture.Folder
        sdBoxes = {form.TextBox2, form.TextBox7, form.TextBox10, form.TextBox13, form.TextBox16}
        countBoxes = {form.TextBox3, form.TextBox6, form.TextBox9, form.TextBox12, form.TextBox15}
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithOnlyLevel1EnabledAndNewScores()
        Dim app As New Hierarchical_Score_Generator.My.MyApplication
        ' Put Rnd in a known state: a start that leaves it there repeats the last start's scores.
        Rnd(-1) : Randomize(7)
        Dim unseeded = Rnd()
        Rnd(-1) : Randomize(7)
        Dim drawn As Single
        Dim started As Hierarchical_Score_Generator.Form1 = Nothing
        Dim label As String = Nothing
        Dim enabled As List(Of TextBox) = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   drawn = Rnd()
                                   started = Application.OpenForms.OfType(Of Hierarchical_Score_Generator.Form1)().Single(Function(f) f IsNot form)
                                   label = started.Label5.Text
                                   enabled = started.GroupBox1.Controls.OfType(Of TextBox)().Where(Function(t) t.Enabled).ToList()
                                   started.Close()
                               End Sub
        timer.Start()
        app.Run(New String() {})
        Assert.Equal("# of Individuals", label)
        Assert.Equal({started.TextBox3, started.TextBox2}, enabled)
        Assert.NotEqual(unseeded, drawn)
    End Sub

    <Fact>
    Public Sub NumberOfLevelsEnablesTheLevelsUpToTheChoice()
        Dim labels = {form.Label5, form.Label8, form.Label12, form.Label16, form.Label20}
        ' Up and down, so a choice must also disable and relabel what a larger one set.
        For Each n In {5, 2, 4, 1, 3}
            form.ComboBox1.SelectedIndex = n - 1
            For k = 1 To 5
                Assert.Equal(k <= n, sdBoxes(k - 1).Enabled)
                Assert.Equal(k <= n, countBoxes(k - 1).Enabled)
                Assert.Equal(If(k = n, "# of Individuals", "# of Groups"), labels(k - 1).Text)
            Next
        Next
    End Sub

    <Fact>
    Public Sub BrowsePutsOnlyAConfirmedNameIntoOutputFileName()
        Dim chosen = Path.Combine(folder, "browsed.dat")
        ClickAndAnswer(form.Button1, Sub(dialog)
                                         dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = chosen
                                         Press(dialog, "Save")
                                     End Sub)
        Assert.Equal(chosen, form.TextBox17.Text)
        ClickAndAnswer(form.Button1, Sub(dialog) Press(dialog, "Cancel"))
        Assert.Equal(chosen, form.TextBox17.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitleAndVersionUntilOk()
        form.Button4.PerformClick()
        Dim about = Application.OpenForms.OfType(Of Hierarchical_Score_Generator.AboutBox1)().Single()
        Assert.Equal("Hierarchical Score Generator", about.Label1.Text)
        Assert.Matches("^Version \d+\.\d+\.\d+\.\d+$", about.Label2.Text)
        about.Button1.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    <InlineData(4)>
    <InlineData(5)>
    Public Sub GenerateWritesOneRowPerIndividualAndTheGroupMeans(ByVal levels As Integer)
        Dim data = Path.Combine(folder, "scores" & levels & ".dat")
        Fill(levels, "50", data)
        Assert.Equal(Success, ClickGenerate())

        Dim expected As New List(Of String)
        Dim id = 0
        For Each group In Paths(levels)
            id += 1
            expected.Add("^" & id & "\t-?\d+\.\d{6}\t" & String.Join("\t", group) & "$")
        Next
        AssertLinesMatch(expected, File.ReadAllLines(data))

        expected = New List(Of String) From {"^Level 1 Population mean/SD$", "^50 / 10$"}
        For k = 2 To levels
            expected.Add("^$")
            expected.Add("^Level " & k & " Population mean/SD$")
            For Each group In Paths(k - 1)
                expected.Add("^Group " & String.Join("/", group) & "\t-?\d+(\.\d+)? / " & Sds(k - 1) & "$")
            Next
        Next
        AssertLinesMatch(expected, File.ReadAllLines(Path.ChangeExtension(data, ".log")))
    End Sub

    <Fact>
    Public Sub GenerateRejectsBadInputAndReleasesItsFiles()
        ' An empty mean stops before any file is written.
        Dim data = Path.Combine(folder, "nomean.dat")
        Fill(2, "", data)
        Assert.Equal("Error", ClickGenerate())
        Assert.False(File.Exists(data))

        ' A path that cannot be written, here a folder, creates no log beside it.
        data = Path.Combine(folder, "taken.dat")
        Directory.CreateDirectory(data)
        Fill(2, "50", data)
        Assert.Equal("Error", ClickGenerate())
        Assert.False(File.Exists(Path.ChangeExtension(data, ".log")))

        ' A blank count found after both files are open closes them, so the next run can write.
        data = Path.Combine(folder, "again.dat")
        Fill(2, "50", data)
        form.TextBox6.Text = ""
        Assert.Equal("Error", ClickGenerate())
        form.TextBox6.Text = "3"
        Assert.Equal(Success, ClickGenerate())
        Assert.Equal(6, File.ReadAllLines(data).Length)
    End Sub

    ' MsgBox with no title shows the program's assembly name; the error box is titled "Error".
    Private Shared ReadOnly Success As String = GetType(Hierarchical_Score_Generator.Form1).Assembly.GetName().Name
    Private Shared ReadOnly Sds As Integer() = {10, 5, 4, 3, 2}
    Private Shared ReadOnly Counts As Integer() = {2, 3, 2, 2, 3}

    ''' <summary>Sets the level count, the mean, every level's SD and count, and the output path.</summary>
    Private Sub Fill(ByVal levels As Integer, ByVal mean As String, ByVal data As String)
        form.ComboBox1.Text = levels.ToString()
        form.TextBox1.Text = mean
        For k = 0 To 4
            sdBoxes(k).Text = Sds(k).ToString()
            countBoxes(k).Text = Counts(k).ToString()
        Next
        form.TextBox17.Text = data
    End Sub

    ''' <summary>Every index path over the first levels, in the order the program nests its loops.</summary>
    Private Shared Function Paths(ByVal levels As Integer) As List(Of Integer())
        Dim result As New List(Of Integer()) From {New Integer() {}}
        For k = 0 To levels - 1
            Dim count = Counts(k)
            result = result.SelectMany(Function(p) Enumerable.Range(1, count).Select(Function(i) p.Concat({i}).ToArray())).ToList()
        Next
        Return result
    End Function

    Private Shared Sub AssertLinesMatch(ByVal patterns As List(Of String), ByVal lines As String())
        Assert.Equal(patterns.Count, lines.Length)
        For i = 0 To lines.Length - 1
            Assert.Matches(patterns(i), lines(i))
        Next
    End Sub

    ''' <summary>
    ''' Clicks a button whose handler opens a modal window, lets answer close that window, and
    ''' returns the window's caption.
    ''' </summary>
    Private Shared Function ClickAndAnswer(ByVal button As Button, ByVal answer As Action(Of Form)) As String
        Dim caption As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If modal Is Nothing Then Return
                                   timer.Stop()
                                   caption = modal.Text
                                   answer(modal)
                               End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        Return caption
    End Function

    ''' <summary>Clicks Generate! and OK on the message it shows; returns the message's caption.</summary>
    Private Function ClickGenerate() As String
        Return ClickAndAnswer(form.Button3, Sub(box) Press(box, "OK"))
    End Function

    Private Shared Sub Press(ByVal window As Form, ByVal text As String)
        window.Controls.OfType(Of Button)().Single(Function(b) b.Text = text).PerformClick()
    End Sub
End Class
