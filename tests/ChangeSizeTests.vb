Imports System.IO
Imports Xunit

Public Class ChangeSizeTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own test-class instance, so this reads the My.Forms default Form1, and
    ''' Dispose clears it so the next test starts from a new form.
    ''' </summary>
    Private ReadOnly form As CPSim_changesizec.Form1 = CPSim_changesizec.My.MyProject.Forms.Form1
    Private ReadOnly folder As String = Windows.NewFolder()

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting the default instance to Nothing disposes the form, so the next access creates a
        ' fresh Form1.
        CPSim_changesizec.My.MyProject.Forms.Form1 = Nothing
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub C1_OpenBaseScriptFillsItsBox()
        ' Choose presses the button, answers the file dialog it opens with this path, and returns
        ' only after the dialog is closed.
        Windows.Choose(form.openb, form.OpenFileDialog1, Path.Combine(folder, "base.txt"))
        Assert.Equal(Path.Combine(folder, "base.txt"), form.ofdt.Text)
    End Sub

    <Fact>
    Public Sub C2_SaveScriptFillsItsBox()
        Windows.Choose(form.saveb, form.SaveFileDialog1, Path.Combine(folder, "copy%d.txt"))
        Assert.Equal(Path.Combine(folder, "copy%d.txt"), form.sfdt.Text)
    End Sub

    <Fact>
    Public Sub C3_GoWritesEachCopyWithItsOutputAndPitch()
        File.WriteAllLines(Path.Combine(folder, "base.txt"), {"a", "x [output] y", "b", "[pitch]", "[output]", "c"})
        form.ofdt.Text = Path.Combine(folder, "base.txt")
        form.sfdt.Text = Path.Combine(folder, "copy%d.txt")
        form.rtt.Text = "run%d"
        form.nbout.Value = 3

        ' Said collects the text of every message box shown during the click, so this also checks
        ' that exactly one box appears.
        Assert.Equal({"Finished!"}, Windows.Said(AddressOf form.gobt.PerformClick))
        Assert.Equal(3, Directory.GetFiles(folder, "copy*.txt").Length)
        ' The whole line holding [output] is replaced, while the later [output] line is kept as
        ' is. %d in both the run name and the path becomes the copy index 0, 1, 2.
        Assert.Equal({"a", "output run0", "b", "pitch 8E-09", "[output]", "c"}, File.ReadAllLines(Path.Combine(folder, "copy0.txt")))
        ' With three copies, the pitches step evenly from 8E-09 to 1.8E-08: (1.8E-08 − 8E-09) / (3
        ' − 1) = 5E-09, so copy1 gets 1.3E-08.
        Assert.Equal({"a", "output run1", "b", "pitch 1.3E-08", "[output]", "c"}, File.ReadAllLines(Path.Combine(folder, "copy1.txt")))
        Assert.Equal("pitch 1.8E-08", File.ReadAllLines(Path.Combine(folder, "copy2.txt"))(3))

        form.nbout.Value = 1
        ' A second run with one copy overwrites copy0.txt with the first pitch alone.
        Assert.Equal({"Finished!"}, Windows.Said(AddressOf form.gobt.PerformClick))
        Assert.Equal("pitch 8E-09", File.ReadAllLines(Path.Combine(folder, "copy0.txt"))(3))
    End Sub

    <Fact>
    Public Sub C3_MissingBaseScriptWritesNothing()
        form.ofdt.Text = Path.Combine(folder, "none.txt")
        form.sfdt.Text = Path.Combine(folder, "copy%d.txt")

        Assert.Equal({"Input script file does not exist"}, Windows.Said(AddressOf form.gobt.PerformClick))
        ' No copy is written when the base script is missing.
        Assert.Empty(Directory.GetFiles(folder))
    End Sub
End Class
