''' <summary>
''' Dialog for editing settings held on mainwin: Load copies them into the controls, and FormClosing
''' copies the controls back only when the Saved flag is False. Save and any edit clear the flag,
''' and Discard sets it, so a close after an edit writes back unless Discard was pressed.
''' </summary>
Public Class replaceoptions
    ''' <summary>
    ''' False means the next close writes the controls back to mainwin.
    ''' </summary>
    Private Saved As Boolean = True


    ''' <summary>
    ''' Fills every field from mainwin when the dialog opens; a later activation keeps the edits.
    ''' </summary>
    Private Sub replaceoptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        simoutname.Text = mainwin.outputbasename
        simoutreplace.Text = mainwin.outputtoreplace
        txttoreplace.Text = mainwin.texttoreplace
        matname.Text = mainwin.materialname
        firsttimeval.Value = mainwin.firsttimestep
        nbtimevals.Value = mainwin.ntimesteps
        muinftytb.Text = mainwin.muinfty.ToString(Globalization.NumberFormatInfo.InvariantInfo)
        nutb.Text = mainwin.nu.ToString(Globalization.NumberFormatInfo.InvariantInfo)
        matcolor.Text = mainwin.materialcolor
        ' Filling the controls above raises their change events, which clear the flag; resetting
        ' it here stops an unedited close from writing back.
        Saved = True

    End Sub

    ''' <summary>
    ''' Runs on every close, including the window's close box, so edits are kept unless Discard set
    ''' the flag.
    ''' </summary>
    Private Sub replaceoptions_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        If Not Saved Then

            mainwin.outputbasename = simoutname.Text
            mainwin.outputtoreplace = simoutreplace.Text
            mainwin.texttoreplace = txttoreplace.Text
            mainwin.materialname = matname.Text
            ' CInt rounds the control's Decimal value half to even, so 2.5 becomes 2.
            mainwin.firsttimestep = CInt(firsttimeval.Value)
            mainwin.ntimesteps = CInt(nbtimevals.Value)
            mainwin.materialcolor = matcolor.Text
            ' Invariant culture: "1.5" parses, "1,5" does not; failure only warns, keeps the old value
            ' and closing goes on.
            Dim parsed As Single
            If Not Single.TryParse(muinftytb.Text, Globalization.NumberStyles.Float, Globalization.NumberFormatInfo.InvariantInfo, parsed) Then
                MsgBox("Invalid value of muinfty : should be a decipmal number with point separator.")
            Else
                mainwin.muinfty = parsed
            End If
            If Not Single.TryParse(nutb.Text, Globalization.NumberStyles.Float, Globalization.NumberFormatInfo.InvariantInfo, parsed) Then
                MsgBox("Invalid value of nu : should be a decipmal number with point separator.")
            Else
                mainwin.nu = parsed
            End If
            Saved = True

        End If
    End Sub

    Private Sub discardb_Click(sender As Object, e As EventArgs) Handles discardb.Click
        Saved = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing the flag forces the write-back even when nothing was edited.
    ''' </summary>
    Private Sub saveb_Click(sender As Object, e As EventArgs) Handles saveb.Click
        Saved = False
        Me.Close()
    End Sub

    Private Sub Something_Changed(sender As Object, e As EventArgs) Handles simoutname.TextChanged, simoutreplace.TextChanged, txttoreplace.TextChanged, matname.TextChanged, firsttimeval.ValueChanged, nbtimevals.ValueChanged, muinftytb.TextChanged, nutb.TextChanged, matcolor.TextChanged
        Saved = False
    End Sub
End Class
