Imports System.IO

Public Class mainwin
    ''' <summary>
    ''' One dialog serves both loads; this flag decides which text box FileOk fills.
    ''' </summary>
    Dim fbd_opened_by_scrload As Boolean = True 'This boolean allows the defualt filter to switch between files. If true, load script will be made into a text file only
    Public outputtoreplace As String = "[output]" ' The keyword that the script will look for to replace output with
    Public outputbasename As String = "out_%d" ' This basename will be the name of the output and %d should be present to follow a counting system for time results
    Public texttoreplace As String = "[replace]" 'keyword that will show where material and time step info will appear
    Public materialname As String = "gold" 'simply the name of the material
    Public firsttimestep As Integer = 0 ' this is the first time step to use from teh pole file
    Public ntimesteps As Integer = -1 ' This should be the number of time steps that will be generated in the batch
    Public muinfty As Single = 1 ' The infinity frequency (maximum) plasma frequency for the material
    Public nu As Single = 0.0 'The damping frequency for this material
    Public materialcolor As String = "" ' This is simply an RBG string for now for display
    ''' <summary>
    ''' Space and tab; the split removes empty entries, so runs of either act as one separator.
    ''' </summary>
    Dim delimiters As Char() = {" "c, ControlChars.Tab} 'the delimiters for splitting a line 

    Private Sub loadscriptbt_Click(sender As Object, e As EventArgs) Handles loadscriptbt.Click
        openfiledialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        fbd_opened_by_scrload = True
        openfiledialog.ShowDialog()
    End Sub

    Private Sub loadpolefilebt_Click(sender As Object, e As EventArgs) Handles loadpolefilebt.Click
        openfiledialog.Filter = "Text files (*.txt)|*.txt|Data files (*.dat)|*.dat|All files (*.*)|*.*"
        fbd_opened_by_scrload = False
        openfiledialog.ShowDialog()
    End Sub

    Private Sub openfiledialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles openfiledialog.FileOk
        If Not openfiledialog.CheckFileExists Then
            MsgBox("File does not exist!", MsgBoxStyle.OkOnly, "Open File Error")
            Exit Sub
        End If
        If fbd_opened_by_scrload Then
            scriptfilename.Text = openfiledialog.FileName
        Else
            polefilename.Text = openfiledialog.FileName
        End If
    End Sub

    Private Sub outputfilebt_Click(sender As Object, e As EventArgs) Handles outputfilebt.Click
        savefiledialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        savefiledialog.ShowDialog()
    End Sub

    Private Sub savefiledialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles savefiledialog.FileOk
        outputscriptpath.Text = savefiledialog.FileName
    End Sub

    Private Sub openoptions_Click(sender As Object, e As EventArgs) Handles openoptions.Click
        My.Forms.replaceoptions.Show()
    End Sub

    Private Sub mainwin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        openfiledialog.FileName = "My File"
    End Sub

    Private Sub generatebt_Click(sender As Object, e As EventArgs) Handles generatebt.Click
        If Not File.Exists(scriptfilename.Text) Then
            MsgBox("Input script file does not exist")
            Exit Sub
        End If
        If Not File.Exists(polefilename.Text) Then
            MsgBox("Input pole file does not exist")
            Exit Sub
        End If

        Dim outputfile As String = outputscriptpath.Text
        If Not outputfile.Contains("%d") Then 'make sure that there is some new %d or a counter in the sequence
            ' Inserts the counter before the last dot, so "batch.txt" becomes "batch_%d.txt"; with
            ' no dot in the file name it is appended.
            Dim insertposition As Integer = outputfile.LastIndexOf(".") 'now determine where the end of the file extension is
            If insertposition <= outputfile.LastIndexOfAny({"\"c, "/"c}) Then
                outputfile = outputfile + "_%d"
            Else
                outputfile = outputfile.Insert(insertposition, "_%d")
            End If
        End If



        'Begin by loading the file into memory
        Dim streamscriptfile As New StreamReader(scriptfilename.Text, System.Text.Encoding.UTF8)
        Dim streampolefile As New StreamReader(polefilename.Text, System.Text.Encoding.UTF8)
        ' Load the script file line by line into something
        Dim totalsteps As Integer = 0 'determine how mnay time steps we have to work with
        Dim readstring As String

        ' And binds tighter than Or, so counting stops at end of file, or once firsttimestep +
        ' ntimesteps non-blank lines are seen when ntimesteps is not -1.
        While Not (streampolefile.EndOfStream Or (Not ntimesteps = -1) And totalsteps >= firsttimestep + ntimesteps) 'read until the end of the file or the give project time is found in case someone puts -1 for ntime
            readstring = streampolefile.ReadLine()
            ' Blank lines are not counted as time steps.
            If readstring.Length > 0 Then 'this prevents blank lines from being counted
                totalsteps = totalsteps + 1 'increase tottal steps found
            End If
        End While
        'Now we want to close the pole file and reload it so that we can prep for reading
        streampolefile.Dispose()
        ' The counting pass consumed the stream, so it is reopened to read from the first line
        ' again.
        streampolefile = New StreamReader(polefilename.Text, System.Text.Encoding.UTF8)
        Dim batchsteps As Integer 'the number of scripts in this batch; ntimesteps stays as the user set it
        If ntimesteps = -1 Then
            ' -1 means every line after firsttimestep; with 10 lines and firsttimestep 3 this
            ' gives 7.
            batchsteps = Math.Max(totalsteps - firsttimestep, 0)
        Else
            ' Clamps the request to what the file holds; if firsttimestep exceeds the count the
            ' result is negative and the loop below writes no files.
            batchsteps = Math.Min(totalsteps - firsttimestep, ntimesteps)
        End If
        Dim ctr As Integer 'track what line we are on
        For ctr = 1 To firsttimestep 'skip until our starting line is reached
            Do 'blank lines are passed over, as in the count above
                readstring = streampolefile.ReadLine()
            Loop While readstring = "" And Not streampolefile.EndOfStream
        Next ctr
        'In order to prepare for this section I need to create a 2-D array that will be [Number of sections][Numver of lines]
        'So for this, I have the following sections: 1) Before output, 2) after output and before material/time step info, 3) after material/tims step info
        Dim ScriptFileContents(2)() As String
        Dim j As Integer 'Primary integer for compiling script contents
        For j = 0 To 2
            ' Each section starts as an empty array so Length is 0 and the append below works from
            ' the first line.
            ReDim ScriptFileContents(j)(-1)
        Next
        Dim stateofopening As Integer = 1 '1=before output, 2 = after output before material/time step info, 3 = after material/timestep info
        While Not streamscriptfile.EndOfStream
            'Load in the line
            readstring = streamscriptfile.ReadLine()
            ' The marker lines themselves are never stored; the output marker line is replaced by
            ' the generated output line and the material marker by the material block.
            If stateofopening = 1 Then
                If readstring.Contains(outputtoreplace) Then 'we have encountered a floag for the output
                    stateofopening = 2
                Else
                    ReDim Preserve ScriptFileContents(0)(ScriptFileContents(0).Length)
                    ScriptFileContents(0)(ScriptFileContents(0).Length - 1) = readstring
                End If
            ElseIf stateofopening = 2 Then
                If readstring.Contains(texttoreplace) Then 'we have encountered a flag for the material info
                    stateofopening = 3 'flag that this line is not the last line of the non-variant script
                Else
                    ReDim Preserve ScriptFileContents(1)(ScriptFileContents(1).Length)
                    ScriptFileContents(1)(ScriptFileContents(1).Length - 1) = readstring
                End If
            Else
                ' Once past the material marker every remaining line goes here, including any
                ' later markers.
                ReDim Preserve ScriptFileContents(2)(ScriptFileContents(2).Length)
                ScriptFileContents(2)(ScriptFileContents(2).Length - 1) = readstring
            End If
        End While
        streamscriptfile.Dispose()
        ' Now we want to read the pole file to create all of the sections of script
        Dim i As Integer 'The index of the output string
        For i = 1 To batchsteps
            Do 'blank lines are passed over, as in the count above
                readstring = streampolefile.ReadLine()
            Loop While readstring = "" And Not streampolefile.EndOfStream
            Create_Script_File(i - 1, readstring, ScriptFileContents, outputfile)
        Next i
        streampolefile.Dispose()
    End Sub

    Private Sub Create_Script_File(index As Integer, ByRef PoleString As String, ByRef ScriptFile()() As String, ByRef OutputFile As String)
        'index= This is the index of the simultion file that is being written
        'PoleString = This is the line read from the pole data, no formatting has been done
        'ScriptFile= This is the String()() that has the static parts of the string
        'OutputFile = This is the out put file name
        Dim outputbasenamereal As String = outputbasename 'want to make a temp variable so that we can scramble about with it
        If outputbasename.Contains("%d") Then
            ' The output name counts from the absolute step (index + firsttimestep), while the
            ' file name counts from 0 within the batch; with firsttimestep 5 the first file is
            ' "_0" but its output is "out_5".
            outputbasenamereal = outputbasenamereal.Replace("%d", (index + firsttimestep).ToString)
        End If
        ' Field 0 is the time value, field 1 the term count n, field 2 the removed term count,
        ' then 2n values for the first pole halves and 2n for the second, so a line needs at least
        ' 3 + 4n fields.
        Dim partsstring() As String = PoleString.Split(delimiters, StringSplitOptions.RemoveEmptyEntries) 'now split up the string
        Dim nterms As Single 'This is for reading the number of terms
        Dim nterms_int As Integer ' This is also for the number of terms
        If partsstring.Length < 3 OrElse Not Single.TryParse(partsstring(1), Globalization.NumberStyles.Any, System.Globalization.NumberFormatInfo.InvariantInfo, nterms) Then
            ' A step with fewer than 3 fields, or whose counts do not parse, gets no file, and the
            ' batch carries on with the next step.
            Exit Sub
        End If
        ' CInt rounds to the nearest even number on halves, so 2.5 gives 2 terms.
        nterms_int = CInt(nterms)
        Dim removednterms As Single 'Just a temp variable for reading the removed terms
        If Not Single.TryParse(partsstring(2), Globalization.NumberStyles.Any, System.Globalization.NumberFormatInfo.InvariantInfo, removednterms) Then
            Exit Sub 'if this one breaks then we are also stuck
        End If

        Dim ScriptFileName As String = OutputFile.Replace("%d", index.ToString) 'this is the filename taht this scipt will be writing to
        ' Any existing file of the same name is overwritten.
        Dim streamscript As New StreamWriter(ScriptFileName)
        Dim i As Integer 'our counting integer
        For i = 0 To ScriptFile(0).Length - 1 'begine with the first section which is simply adding all of the first set of lines to the script exactly as is
            streamscript.WriteLine(ScriptFile(0)(i))
        Next i
        'Next write down the output parameter for the script
        streamscript.WriteLine("output " + ControlChars.Quote + outputbasenamereal + ControlChars.Quote)
        For i = 0 To ScriptFile(1).Length - 1 'almost there,now we need the time steps in between
            streamscript.WriteLine(ScriptFile(1)(i))
        Next i
        streamscript.WriteLine("$ Ultrafast simulation time value: " + partsstring(0)) 'we will want to put a comment on the ultrafast simulation
        'Now we want to write the material preamble
        Dim materialstring As String = "arbitrary_material " + materialname + " " + removednterms.ToString(System.Globalization.NumberFormatInfo.InvariantInfo) + " " + muinfty.ToString(System.Globalization.NumberFormatInfo.InvariantInfo) + " " + nu.ToString(System.Globalization.NumberFormatInfo.InvariantInfo) + " " + nterms_int.ToString

        ' The colour is written only when one is set, leaving the material line one field shorter
        ' otherwise.
        If Not materialcolor.Length = 0 Then
            materialstring = materialstring + " " + materialcolor
        End If
        streamscript.WriteLine(materialstring)
        'Now we have to write the pole files
        For i = 0 To (nterms_int - 1)
            ' Pole i takes fields 3+2i and 4+2i, then 3+2n+2i and 4+2n+2i; with n = 2 and i = 1
            ' that is fields 5, 6, 9 and 10.
            streamscript.WriteLine(vbTab + "pole " + partsstring(3 + i * 2) + " " + partsstring(4 + i * 2) + " " + partsstring(3 + 2 * nterms_int + i * 2) + " " + partsstring(4 + 2 * nterms_int + i * 2))
        Next
        For i = 0 To ScriptFile(2).Length - 1 'almost there,now we need the time steps in between
            streamscript.WriteLine(ScriptFile(2)(i))
        Next i
        streamscript.Dispose() 'now close the steream
        'now we are done with this file

    End Sub
End Class
