Imports System.IO
Imports Xunit

Public Class ScriptUtilityTests
    Implements IDisposable

    Private ReadOnly main As CPSim_script_utility.mainwin = CPSim_script_utility.My.MyProject.Forms.mainwin
    Private ReadOnly folder As String = Windows.NewFolder()

    Public Sub New()
        main.Show()
        File.WriteAllLines(Path.Combine(folder, "base.txt"), {"head", "[output]", "middle", "[replace]", "tail"})
        main.scriptfilename.Text = Path.Combine(folder, "base.txt")
        main.outputscriptpath.Text = Path.Combine(folder, "batch.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CPSim_script_utility.My.MyProject.Forms.replaceoptions = Nothing
        CPSim_script_utility.My.MyProject.Forms.mainwin = Nothing
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Writes a pole file of the given lines and loads it into mainwin.
    ''' </summary>
    Private Sub Poles(name As String, ParamArray lines As String())
        File.WriteAllLines(Path.Combine(folder, name), lines)
        main.polefilename.Text = Path.Combine(folder, name)
    End Sub

    <Fact>
    Public Sub U1_LoadBaseScriptFillsItsBox()
        Dim filter As String = Windows.Choose(main.loadscriptbt, main.openfiledialog, Path.Combine(folder, "base.txt"))
        Assert.Equal("Text files (*.txt)|*.txt|All files (*.*)|*.*", filter)
        Assert.Equal(Path.Combine(folder, "base.txt"), main.scriptfilename.Text)
    End Sub

    <Fact>
    Public Sub U2_LoadPoleFileFillsItsBox()
        Dim filter As String = Windows.Choose(main.loadpolefilebt, main.openfiledialog, Path.Combine(folder, "poles.dat"))
        Assert.Equal("Text files (*.txt)|*.txt|Data files (*.dat)|*.dat|All files (*.*)|*.*", filter)
        Assert.Equal(Path.Combine(folder, "poles.dat"), main.polefilename.Text)
        Assert.Equal(Path.Combine(folder, "base.txt"), main.scriptfilename.Text)
    End Sub

    <Fact>
    Public Sub U3_ChooseOutputFileFillsItsBox()
        Windows.Choose(main.outputfilebt, main.savefiledialog, Path.Combine(folder, "run%d.txt"))
        Assert.Equal(Path.Combine(folder, "run%d.txt"), main.outputscriptpath.Text)
    End Sub

    <Fact>
    Public Sub U4_OptionsSaveWritesBackAndCancelKeeps()
        main.openoptions.PerformClick()
        Dim options = CPSim_script_utility.My.MyProject.Forms.replaceoptions
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal("out_%d", options.simoutname.Text)
        Assert.Equal(-1D, options.nbtimevals.Value)
        options.muinftytb.Text = "1,5"
        Assert.Equal({"Invalid value of muinfty : should be a decipmal number with point separator."}, Windows.Said(AddressOf options.saveb.PerformClick))

        main.openoptions.PerformClick()
        options = CPSim_script_utility.My.MyProject.Forms.replaceoptions
        System.Windows.Forms.Application.DoEvents()
        options.simoutname.Text = "sim%d"
        options.matname.Text = "silver"
        options.muinftytb.Text = "2.5"
        options.nutb.Text = "0.1"
        options.matcolor.Text = "ff0000"
        options.saveb.PerformClick()

        main.openoptions.PerformClick()
        options = CPSim_script_utility.My.MyProject.Forms.replaceoptions
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal("2.5", options.muinftytb.Text)
        options.matname.Text = "lead"
        options.discardb.PerformClick()

        Poles("poles.txt", "7 1 0 a b c d")
        main.generatebt.PerformClick()
        Assert.Equal({"head", "output ""sim0""", "middle", "$ Ultrafast simulation time value: 7", "arbitrary_material silver 0 2.5 0.1 1 ff0000", vbTab & "pole a b c d", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "batch_0.txt")))
    End Sub

    <Fact>
    Public Sub U5_GenerateBatchWritesOneScriptPerStep()
        Poles("poles.txt", "0.5 1 0 a1 b1 c1 d1", "1.5 2 1 a1 b1 a2 b2 c1 d1 c2 d2", "")
        main.outputscriptpath.Text = Path.Combine(folder, "step%d.txt")
        main.generatebt.PerformClick()
        Assert.Equal({"head", "output ""out_0""", "middle", "$ Ultrafast simulation time value: 0.5", "arbitrary_material gold 0 1 0 1", vbTab & "pole a1 b1 c1 d1", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "step0.txt")))
        Assert.Equal({"head", "output ""out_1""", "middle", "$ Ultrafast simulation time value: 1.5", "arbitrary_material gold 1 1 0 2", vbTab & "pole a1 b1 c1 d1", vbTab & "pole a2 b2 c2 d2", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "step1.txt")))
        Assert.Equal(2, Directory.GetFiles(folder, "step*").Length)
    End Sub

    <Fact>
    Public Sub U5_AutomaticCountFollowsEachPoleFile()
        Poles("poles.txt", "1 1 0 a b c d", "2 1 0 a b c d", "3 1 0 a b c d")
        main.generatebt.PerformClick()
        Assert.Equal(3, Directory.GetFiles(folder, "batch_*").Length)

        Poles("five.txt", "1 1 0 a b c d", "2 1 0 a b c d", "3 1 0 a b c d", "4 1 0 a b c d", "5 1 0 a b c d")
        main.generatebt.PerformClick()
        Assert.Equal(5, Directory.GetFiles(folder, "batch_*").Length)
        Assert.Equal(-1, main.ntimesteps)
    End Sub

    <Fact>
    Public Sub U5_MissingScriptOrPoleFileWritesNothing()
        main.polefilename.Text = Path.Combine(folder, "none.txt")
        Assert.Equal({"Input pole file does not exist"}, Windows.Said(AddressOf main.generatebt.PerformClick))

        Poles("poles.txt", "1 1 0 a b c d")
        main.scriptfilename.Text = Path.Combine(folder, "none.txt")
        Assert.Equal({"Input script file does not exist"}, Windows.Said(AddressOf main.generatebt.PerformClick))
        Assert.Empty(Directory.GetFiles(folder, "batch*"))
    End Sub
End Class
