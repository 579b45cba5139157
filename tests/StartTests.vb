Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub C0_StartOpensForm1WithItsDefaults()
        Dim shown As CPSim_changesizec.Form1 = Nothing
        ' Main blocks in Form1's message loop. Answer hands the shown form over and closes it, so
        ' Main returns.
        Windows.Answer(Sub() CPSim_changesizec.My.MyApplication.Main(New String() {}), Sub(form) shown = CType(form, CPSim_changesizec.Form1))
        Assert.Equal("Form1", shown.Text)
        ' Form1 starts with 81 outputs and sizes running from 8.000 to 18.000.
        Assert.Equal(81D, shown.nbout.Value)
        Assert.Equal("8.000", shown.firstsize.Text)
        Assert.Equal("18.000", shown.finalsize.Text)
    End Sub

    <Fact>
    Public Sub U0_StartOpensMainwin()
        Dim shown As Form = Nothing
        ' Mainwin is shown as the startup form with this title.
        Windows.Answer(Sub() CPSim_script_utility.My.MyApplication.Main(New String() {}), Sub(form) shown = form)
        Assert.IsType(Of CPSim_script_utility.mainwin)(shown)
        Assert.Equal("CPSim script utility", shown.Text)
    End Sub
End Class
