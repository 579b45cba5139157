''' <summary>
''' Writes a series of script files from one template, each with a different pitch value stepped
''' between two sizes. The open and save buttons fill the path text boxes through their dialogs. The
''' go button reads the template into memory once, then writes nbout files, replacing "%d" in the
''' save path and in the output text with the file index. Only the first two lines containing
''' "[output]" or "[pitch]" are replaced; every other line is copied unchanged.
''' </summary>
Public Class Form1

    Private Sub openb_Click(sender As Object, e As EventArgs) Handles openb.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Me.ofdt.Text = Me.OpenFileDialog1.FileName
    End Sub

    Private Sub SaveFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        Me.sfdt.Text = Me.SaveFileDialog1.FileName
    End Sub

    Private Sub gobt_Click(sender As Object, e As EventArgs) Handles gobt.Click

        If Not System.IO.File.Exists(Me.ofdt.Text) Then
            MsgBox("Input script file does not exist")
            Exit Sub
        End If
        Dim Sr As System.IO.StreamReader = New System.IO.StreamReader(Me.ofdt.Text, System.Text.Encoding.UTF8)

        Dim Textarray1 As String() = New String() {}
        Dim i As Integer = 0
        Dim S As String

        While Not Sr.EndOfStream

            S = Sr.ReadLine
            ' The new upper bound equals the old length, so the array grows by one slot per line
            ' read.
            ReDim Preserve Textarray1(Textarray1.Length)
            Textarray1(Textarray1.Length - 1) = S
        End While

        Sr.Dispose()

        Dim currentsize As Single

        For j As Integer = 0 To Me.nbout.Value - 1
            Dim cps As Integer = 1
            ' The marker counter is reset per output file so that every copy gets its own
            ' replacements.
            i = 0

            ' With a save path of "out%d.txt" and j = 3 this writes "out3.txt"; a path without
            ' "%d" is overwritten on every pass.
            Dim Sw As System.IO.StreamWriter = New System.IO.StreamWriter(Me.sfdt.Text.Replace("%d", j))

            For k As Integer = 0 To Textarray1.Length - 1


                ' After two marker lines of either kind, cps becomes 2 and the rest of the
                ' template is copied verbatim.
                If cps = 1 Then
                    If Textarray1(k).Contains("[output]") Then
                        Sw.WriteLine("output " + Me.rtt.Text.Replace("%d", j))
                        i = i + 1

                        If i = 2 Then
                            cps = 2
                        End If

                    ElseIf Textarray1(k).Contains("[pitch]") Then

                        ' Steps evenly from firstsize to finalsize over nbout files. With the
                        ' defaults 8, 18 and 81 the step is 0.125 nm, so j = 40 gives 13 nm; a single
                        ' file gets firstsize.
                        currentsize = Convert.ToSingle(Me.firstsize.Value) + Convert.ToSingle(Me.finalsize.Value - Me.firstsize.Value) / Convert.ToSingle(Math.Max(Me.nbout.Value - 1, 1)) * j
                        ' Converts nanometres to metres and swaps a comma decimal separator for a
                        ' dot, so the text does not depend on the locale.
                        Sw.WriteLine("pitch " & (currentsize * 0.000000001).ToString.Replace(",", "."))
                        i = i + 1

                        If i = 2 Then
                            cps = 2
                        End If
                    Else
                        Sw.WriteLine(Textarray1(k))
                    End If
                Else
                    Sw.WriteLine(Textarray1(k))
                End If

            Next

            ' Disposing flushes and closes this file before the next index opens a new one.
            Sw.Dispose()
        Next


        MsgBox("Finished!")
    End Sub

    Private Sub saveb_Click(sender As Object, e As EventArgs) Handles saveb.Click
        SaveFileDialog1.ShowDialog()
    End Sub
End Class
