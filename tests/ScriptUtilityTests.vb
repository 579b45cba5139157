Imports System.IO
Imports Xunit

Public Class ScriptUtilityTests
    Implements IDisposable

    Private ReadOnly main As CPSim_script_utility.mainwin = CPSim_script_utility.My.MyProject.Forms.mainwin
    Private ReadOnly folder As String = Windows.NewFolder()

    Public Sub New()
        main.Show()
        ' The base script holds one [output] marker and one [replace] marker. Generated scripts
        ' fill these from the options and the pole file.
        File.WriteAllLines(Path.Combine(folder, "base.txt"), {"head", "[output]", "middle", "[replace]", "tail"})
        main.scriptfilename.Text = Path.Combine(folder, "base.txt")
        main.outputscriptpath.Text = Path.Combine(folder, "batch.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Options opens the replaceoptions default form, so it is cleared along with mainwin to
        ' keep one test's dialog from leaking into the next.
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
        ' Choose returns the filter that the dialog held when it opened, which shows each button
        ' sets its own filter on the shared openfiledialog.
        Dim filter As String = Windows.Choose(main.loadscriptbt, main.openfiledialog, Path.Combine(folder, "base.txt"))
        Assert.Equal("Text files (*.txt)|*.txt|All files (*.*)|*.*", filter)
        Assert.Equal(Path.Combine(folder, "base.txt"), main.scriptfilename.Text)
    End Sub

    <Fact>
    Public Sub U2_LoadPoleFileFillsItsBox()
        Dim filter As String = Windows.Choose(main.loadpolefilebt, main.openfiledialog, Path.Combine(folder, "poles.dat"))
        Assert.Equal("Text files (*.txt)|*.txt|Data files (*.dat)|*.dat|All files (*.*)|*.*", filter)
        Assert.Equal(Path.Combine(folder, "poles.dat"), main.polefilename.Text)
        ' Choosing a pole file leaves the script box as the constructor set it.
        Assert.Equal(Path.Combine(folder, "base.txt"), main.scriptfilename.Text)
    End Sub

    <Fact>
    Public Sub U3_ChooseOutputFileFillsItsBox()
        Windows.Choose(main.outputfilebt, main.savefiledialog, Path.Combine(folder, "run%d.txt"))
        Assert.Equal(Path.Combine(folder, "run%d.txt"), main.outputscriptpath.Text)
    End Sub

    ''' <summary>
    ''' Presses Options and returns the replaceoptions dialog that it opens.
    ''' </summary>
    Private Function Options() As CPSim_script_utility.replaceoptions
        main.openoptions.PerformClick()
        ' Pending messages are processed so the dialog opened by the click is up before its
        ' default instance is read.
        System.Windows.Forms.Application.DoEvents()
        Return CPSim_script_utility.My.MyProject.Forms.replaceoptions
    End Function

    <Fact>
    Public Sub U4_OptionsSaveWritesBackAndCancelKeeps()
        Dim dialog = Options()
        ' A fresh dialog shows the default output name out_%d and -1 for the number of time
        ' values.
        Assert.Equal("out_%d", dialog.simoutname.Text)
        Assert.Equal(-1D, dialog.nbtimevals.Value)
        dialog.muinftytb.Text = "1,5"
        ' A comma decimal is rejected with this message, and main.muinfty keeps its value of 1.
        Assert.Equal({"Invalid value of muinfty : should be a decipmal number with point separator."}, Windows.Said(AddressOf dialog.saveb.PerformClick))
        Assert.Equal(1.0F, main.muinfty)

        dialog = Options()
        dialog.simoutname.Text = "sim%d"
        dialog.matname.Text = "silver"
        dialog.muinftytb.Text = "2.5"
        dialog.nutb.Text = "0.1"
        ' Save copies the dialog's values into mainwin, and the next Options shows them again.
        dialog.saveb.PerformClick()

        dialog = Options()
        Assert.Equal("2.5", dialog.muinftytb.Text)
        dialog.matname.Text = "lead"
        ' Activated is raised by hand to check that it does not reload the fields over an unsaved
        ' edit.
        GetType(System.Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, {EventArgs.Empty})
        Assert.Equal("lead", dialog.matname.Text)
        dialog.discardb.PerformClick()

        dialog = Options()
        ' Each of these edits is closed without Save or Discard. The expected script still shows
        ' both: time value 7 from the second pole entry, and color ff0000.
        dialog.firsttimeval.Value = 1
        dialog.Close()
        dialog = Options()
        dialog.matcolor.Text = "ff0000"
        dialog.Close()

        ' Blank lines between pole entries are skipped, so the entries are 6 and 7, and first time
        ' value 1 picks 7.
        Poles("poles.txt", "", "6 1 0 a b c d", "", "7 1 0 a b c d")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under de-DE, decimals normally print with a comma. The expected line still reads 2.5 and
        ' 0.1, so the output does not follow the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            main.generatebt.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' The output path has no %d, so the first file is named batch_0.txt, while the output name
        ' uses the step index 1 as sim1.
        Assert.Equal({"head", "output ""sim1""", "middle", "$ Ultrafast simulation time value: 7", "arbitrary_material silver 0 2.5 0.1 1 ff0000", vbTab & "pole a b c d", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "batch_0.txt")))
    End Sub

    <Fact>
    Public Sub U5_GenerateBatchWritesOneScriptPerStep()
        Poles("poles.txt", "0.5 1 0 a1 b1 c1 d1", "", "1.5 2 1 a1 b1 a2 b2 c1 d1 c2 d2", "")
        main.outputscriptpath.Text = Path.Combine(folder, "step%d.txt")
        main.generatebt.PerformClick()
        ' In a pole entry such as 1.5 2 1 a1 b1 a2 b2 c1 d1 c2 d2, the fields are the time value,
        ' the pole count 2, and a flag 1. Then come the a/b pairs, then the c/d pairs. These give
        ' the material line gold 1 1 0 2 and one pole line per pair.
        Assert.Equal({"head", "output ""out_0""", "middle", "$ Ultrafast simulation time value: 0.5", "arbitrary_material gold 0 1 0 1", vbTab & "pole a1 b1 c1 d1", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "step0.txt")))
        Assert.Equal({"head", "output ""out_1""", "middle", "$ Ultrafast simulation time value: 1.5", "arbitrary_material gold 1 1 0 2", vbTab & "pole a1 b1 c1 d1", vbTab & "pole a2 b2 c2 d2", "tail"},
                     File.ReadAllLines(Path.Combine(folder, "step1.txt")))
        Assert.Equal(2, Directory.GetFiles(folder, "step*").Length)
    End Sub

    <Fact>
    Public Sub U5_AutomaticCountFollowsEachPoleFile()
        Poles("poles.txt", "1 1 0 a b c d", "2 1 0 a b c d", "3 1 0 a b c d")
        ' With the count left at -1, one script is written for each pole entry: 3 here, then 5 for
        ' the longer file.
        main.generatebt.PerformClick()
        Assert.Equal(3, Directory.GetFiles(folder, "batch_*").Length)

        File.WriteAllLines(Path.Combine(folder, "base.txt"), {"head", "[output]", "middle", "[replace]", "tail"})
        Poles("poles.txt", "1 1 0 a b c d", "2 1 0 a b c d", "3 1 0 a b c d", "4 1 0 a b c d", "5 1 0 a b c d")
        main.generatebt.PerformClick()
        Assert.Equal(5, Directory.GetFiles(folder, "batch_*").Length)
        ' Generating does not replace the automatic setting of -1 with the count it used.
        Assert.Equal(-1, main.ntimesteps)
    End Sub

    <Fact>
    Public Sub U5_MissingScriptOrPoleFileWritesNothing()
        main.polefilename.Text = Path.Combine(folder, "none.txt")
        ' The pole file is reported missing with its own message.
        Assert.Equal({"Input pole file does not exist"}, Windows.Said(AddressOf main.generatebt.PerformClick))

        Poles("poles.txt", "1 1 0 a b c d")
        main.scriptfilename.Text = Path.Combine(folder, "none.txt")
        Assert.Equal({"Input script file does not exist"}, Windows.Said(AddressOf main.generatebt.PerformClick))
        ' Neither missing file leads to any batch script being written.
        Assert.Empty(Directory.GetFiles(folder, "batch*"))
    End Sub
End Class
