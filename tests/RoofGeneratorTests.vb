Imports System.IO
Imports FDS_RoofGenerator

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain and modMainProcedures as the program joins them. Each test starts from the
''' default settings; message boxes are answered by a timer while they are open.
''' </summary>
Public Class RoofGeneratorTests
    Implements IDisposable

    ''' <summary>
    ''' The shared default settings object; tests change it before Show so the form loads the
    ''' changed values, and the constructor resets it for each test.
    ''' </summary>
    Private ReadOnly Settings As FDS_RoofGenerator.My.MySettings = FDS_RoofGenerator.My.MySettings.Default
    ''' <summary>
    ''' Roof.fds, Roof.smv and fdsStarter.bat are looked for in this folder, both when cleaning up
    ''' and when asserting.
    ''' </summary>
    Private ReadOnly ProgramFolder As String = FDS_RoofGenerator.My.MyProject.Application.Info.DirectoryPath
    Private ReadOnly MainForm As New frmMain

    ''' <summary>
    ''' xUnit builds a fresh instance for every test, so each test starts from reset settings and
    ''' none of the three output files left by an earlier one, which keeps File.Exists checks and
    ''' the smv wait about this test's run only.
    ''' </summary>
    Public Sub New()
        Settings.Reset()
        For Each name As String In {"Roof.fds", "Roof.smv", "fdsStarter.bat"}
            File.Delete(Path.Combine(ProgramFolder, name))
        Next
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, so every test's form is disposed even when an assertion
    ''' fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MainForm.Dispose()
    End Sub

    ''' <summary>Clicks the button and closes each message box it opens; returns how many.</summary>
    Private Function ClickAnsweringMessages(button As Button) As Integer
        Dim answered As Integer = 0
        ' A Tick handler is used, so this is the Windows Forms timer, whose ticks run on the UI
        ' thread while the click's message boxes are open.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms
                                           ' Closes at most one other form per tick and stops
                                           ' enumerating at once, since closing changes
                                           ' Application.OpenForms; each close counts as one
                                           ' answered message.
                                           If open IsNot MainForm Then open.Close() : answered += 1 : Exit For
                                       Next
                                   End Sub
            timer.Start()
            ' Returns only after every message box the click opened has been closed; the Using
            ' then stops the timer so later ticks are not counted.
            button.PerformClick()
        End Using
        Return answered
    End Function

    Private Function WaitForSmokeviewFile() As String
        Dim smv As String = Path.Combine(ProgramFolder, "Roof.smv")
        Dim deadline As Date = Now.AddSeconds(20)
        ' Polls every 100 ms for up to 20 seconds until the run started by Generate has written an
        ' smv that lists obstructions; if none appears, ReadAllText throws and fails the test.
        While Now < deadline AndAlso Not (File.Exists(smv) AndAlso File.ReadAllText(smv).Contains("OBST"))
            Threading.Thread.Sleep(100)
        End While
        Return File.ReadAllText(smv)
    End Function

    <Fact>
    Public Sub StartShowsTheSavedValuesInAllTenBoxes()
        Settings.Height = 30
        MainForm.Show()
        ' The nine defaults and the changed Height of 30 show that the boxes are filled from the
        ' settings, not hard-coded.
        Assert.Equal({"5", "5", "10", "20", "2", "0.5", "1", "20", "20", "30"},
                     {MainForm.txt_Xmax.Text, MainForm.txt_Ymax.Text, MainForm.txt_Zmin.Text, MainForm.txt_Zmax.Text, MainForm.txtSlope.Text,
                      MainForm.txtCellSize.Text, MainForm.txtThickness.Text, MainForm.txtLength.Text, MainForm.txtWidth.Text, MainForm.txtHeight.Text})
    End Sub

    <Fact>
    Public Sub LeavingACheckedBoxWithNonNumericOrEmptyTextTurnsItToZero()
        MainForm.Show()
        ' Setting each box's text after focusing it means the next Focus call makes it lose focus,
        ' which triggers the zeroing; txtWidth is never left, so it keeps its value.
        MainForm.txtSlope.Focus()
        MainForm.txtSlope.Text = "two"
        MainForm.txtLength.Focus()
        MainForm.txtLength.Text = ""
        MainForm.txtThickness.Focus()
        MainForm.txtThickness.Text = ""
        MainForm.txtHeight.Focus()
        MainForm.txtHeight.Text = "x"
        MainForm.txtWidth.Focus()
        Assert.Equal({"0", "0", "0", "0"}, {MainForm.txtSlope.Text, MainForm.txtLength.Text, MainForm.txtThickness.Text, MainForm.txtHeight.Text})
        Assert.Equal("20", MainForm.txtWidth.Text)
    End Sub

    <Fact>
    Public Sub ResetPutsTheDefaultsBackInSettingsAndBoxes()
        Settings.Cell = 2
        MainForm.Show()
        MainForm.txtLength.Text = "40"
        ' Reset must undo both the Cell changed before Show and the unsaved 40 typed into the box.
        MainForm.cmd_reset.PerformClick()
        Assert.Equal(0.5, Settings.Cell)
        Assert.Equal("0.5", MainForm.txtCellSize.Text)
        Assert.Equal("20", MainForm.txtLength.Text)
    End Sub

    <Fact>
    Public Sub CloseSavesTheBoxesForTheNextStart()
        MainForm.Show()
        MainForm.txtLength.Text = "30"
        MainForm.cmdClose.PerformClick()
        Assert.Equal(30.0, Settings.Length)
        ' A second form opened after Close reads the saved 30, just as the next program start
        ' would.
        Using nextStart As New frmMain
            nextStart.Show()
            Assert.Equal("30", nextStart.txtLength.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GenerateWritesRoofFdsAndRunsFdsAndSmokeview()
        ' The stale "old" content must be replaced, as the header line check below proves.
        File.WriteAllText(Path.Combine(ProgramFolder, "Roof.fds"), "old")
        MainForm.Show()
        Assert.Equal(0, ClickAnsweringMessages(MainForm.cmdOK))

        Dim fds As String() = File.ReadAllLines(Path.Combine(ProgramFolder, "Roof.fds"))
        Assert.Equal("&HEAD CHID='Roof'/", fds(0))
        Assert.Equal("&TIME T_END=0.0/", fds(1))
        Assert.Equal("&MESH ID='Atrium', IJK=40,40,50, XB=0.0,20,0.0,20,0.0,25/", fds(2))
        ' One obstruction per plan cell: 40 × 40 = 1600, the same count Smokeview reports below.
        Assert.Equal(40 * 40, fds.Count(Function(line) line.StartsWith("&OBST ID='Roof', XB=")))
        Assert.Equal("&TAIL /", fds.Last())
        Assert.True(File.Exists(Path.Combine(ProgramFolder, "fdsStarter.bat")))
        Assert.Contains("OBST 1600", WaitForSmokeviewFile())
    End Sub

    <Fact>
    Public Sub GenerateWritesPointDecimalsUnderACommaCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' German formatting uses a comma as the decimal separator, yet the file must keep points;
        ' Finally restores the culture for later tests.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Settings.Length = 20.5
            Dim fds As String() = GenerateFDS().Split({vbCrLf}, StringSplitOptions.None)
            ' Length 20.5 gives 20.5 / 0.5 = 41 cells in I.
            Assert.Equal("&MESH ID='Atrium', IJK=41,40,50, XB=0.0,20.5,0.0,20,0.0,25/", fds(2))
            Assert.Equal("&OBST ID='Roof', XB=0.00,0.50,0.00,0.50,10.98,11.48/", fds(3))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Theory>
    <InlineData("txt_Xmax", "10.1")>
    <InlineData("txt_Ymax", "10.1")>
    <InlineData("txtThickness", "0.5")>
    Public Sub GenerateRefusesBadCornerOrThicknessAndWritesNothing(box As String, text As String)
        MainForm.Show()
        ' Controls finds the box by its name; 10.1 is just over half of the default 20 side, and
        ' 0.5 equals the default cell size.
        MainForm.Controls(box).Text = text
        Assert.Equal(1, ClickAnsweringMessages(MainForm.cmdOK))
        Assert.False(File.Exists(Path.Combine(ProgramFolder, "Roof.fds")))
    End Sub

    <Fact>
    Public Sub GenerateOnlyWarnsForASlopeBelowOneAndAcceptsHalfTheLength()
        MainForm.Show()
        ' Slope 0.5 yields exactly one warning, and Xmax 10 is exactly half the 20 length, which
        ' is still accepted.
        MainForm.txtSlope.Text = "0.5"
        MainForm.txt_Xmax.Text = "10"
        Assert.Equal(1, ClickAnsweringMessages(MainForm.cmdOK))
        Assert.True(File.Exists(Path.Combine(ProgramFolder, "Roof.fds")))
        WaitForSmokeviewFile()
    End Sub

    <Fact>
    Public Sub GetZCellFollowsTheCurvesToTheCentre()
        ' With Cell 1 the default 20 × 20 plan has cells 0 to 19 per side, and each result is the
        ' obstruction's lower and upper z, with two decimals.
        Settings.Cell = 1
        Assert.Equal("17.50,18.50", GetZCell(10, 2)) ' Y 2.5 on the y edge: 20 - 10 * 0.25
        Assert.Equal("19.10,20.10", GetZCell(3, 10)) ' X 3.5 on the x edge
        Assert.Equal("11.90,12.90", GetZCell(0, 2)) ' the corner takes the lower curve, X 0.5's
        Assert.Equal("19.00,20.00", GetZCell(10, 10)) ' the centre sits at z_max - Cell
        Settings.Cell = 0.5
        Settings.Thickness = 2.7
        Assert.Equal("19.50,20.50", GetZCell(20, 20)) ' two whole cells thick
    End Sub

    <Fact>
    Public Sub GetZCellMirrorsTheRoofAtTheFarEdges()
        Settings.Cell = 1
        For I As Integer = 0 To 19
            For J As Integer = 0 To 19
                Assert.Equal(GetZCell(I, J), GetZCell(19 - I, J))
                Assert.Equal(GetZCell(I, J), GetZCell(I, 19 - J))
            Next
        Next
    End Sub

    <Fact>
    Public Sub CellsWithoutANumberGetNoObstruction()
        ' A NaN top height leaves no cell with a number, so the mesh is still written but no
        ' obstruction lines are.
        Settings.z_max = Double.NaN
        Dim fds As String = GenerateFDS()
        Assert.Contains("&MESH", fds)
        Assert.DoesNotContain("&OBST", fds)
    End Sub
End Class
