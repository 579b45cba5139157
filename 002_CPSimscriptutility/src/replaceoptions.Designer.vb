<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class replaceoptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.simoutname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.simoutreplace = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttoreplace = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.matname = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.firsttimeval = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nbtimevals = New System.Windows.Forms.NumericUpDown()
        Me.saveb = New System.Windows.Forms.Button()
        Me.discardb = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.muinftytb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nutb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.matcolor = New System.Windows.Forms.TextBox()
        CType(Me.firsttimeval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbtimevals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Simulation output (optionnally containing %d):"
        '
        'simoutname
        '
        Me.simoutname.Location = New System.Drawing.Point(12, 64)
        Me.simoutname.Name = "simoutname"
        Me.simoutname.Size = New System.Drawing.Size(179, 20)
        Me.simoutname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(245, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Simulation base name, text to look for and replace:"
        '
        'simoutreplace
        '
        Me.simoutreplace.Location = New System.Drawing.Point(12, 25)
        Me.simoutreplace.Name = "simoutreplace"
        Me.simoutreplace.Size = New System.Drawing.Size(179, 20)
        Me.simoutreplace.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Material : text to look for and replace:"
        '
        'txttoreplace
        '
        Me.txttoreplace.Location = New System.Drawing.Point(12, 103)
        Me.txttoreplace.Name = "txttoreplace"
        Me.txttoreplace.Size = New System.Drawing.Size(179, 20)
        Me.txttoreplace.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Material name:"
        '
        'matname
        '
        Me.matname.Location = New System.Drawing.Point(12, 142)
        Me.matname.Name = "matname"
        Me.matname.Size = New System.Drawing.Size(179, 20)
        Me.matname.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(178, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "First time value (integer, default is 0):"
        '
        'firsttimeval
        '
        Me.firsttimeval.Location = New System.Drawing.Point(12, 181)
        Me.firsttimeval.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.firsttimeval.Name = "firsttimeval"
        Me.firsttimeval.Size = New System.Drawing.Size(91, 20)
        Me.firsttimeval.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 204)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(258, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Number of time values (negative value for automatic):"
        '
        'nbtimevals
        '
        Me.nbtimevals.Location = New System.Drawing.Point(12, 220)
        Me.nbtimevals.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nbtimevals.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nbtimevals.Name = "nbtimevals"
        Me.nbtimevals.Size = New System.Drawing.Size(91, 20)
        Me.nbtimevals.TabIndex = 11
        Me.nbtimevals.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'saveb
        '
        Me.saveb.Location = New System.Drawing.Point(12, 246)
        Me.saveb.Name = "saveb"
        Me.saveb.Size = New System.Drawing.Size(106, 27)
        Me.saveb.TabIndex = 12
        Me.saveb.Text = "Save and close"
        Me.saveb.UseVisualStyleBackColor = True
        '
        'discardb
        '
        Me.discardb.Location = New System.Drawing.Point(154, 246)
        Me.discardb.Name = "discardb"
        Me.discardb.Size = New System.Drawing.Size(100, 27)
        Me.discardb.TabIndex = 13
        Me.discardb.Text = "Cancel"
        Me.discardb.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(214, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "muinfty:"
        '
        'muinftytb
        '
        Me.muinftytb.Location = New System.Drawing.Point(217, 80)
        Me.muinftytb.Name = "muinftytb"
        Me.muinftytb.Size = New System.Drawing.Size(115, 20)
        Me.muinftytb.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(214, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "nu:"
        '
        'nutb
        '
        Me.nutb.Location = New System.Drawing.Point(217, 119)
        Me.nutb.Name = "nutb"
        Me.nutb.Size = New System.Drawing.Size(115, 20)
        Me.nutb.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(214, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "material color (rrggbb):"
        '
        'matcolor
        '
        Me.matcolor.Location = New System.Drawing.Point(217, 158)
        Me.matcolor.Name = "matcolor"
        Me.matcolor.Size = New System.Drawing.Size(115, 20)
        Me.matcolor.TabIndex = 19
        '
        'replaceoptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 279)
        Me.Controls.Add(Me.matcolor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nutb)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.muinftytb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.discardb)
        Me.Controls.Add(Me.saveb)
        Me.Controls.Add(Me.nbtimevals)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.firsttimeval)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.matname)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txttoreplace)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.simoutreplace)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.simoutname)
        Me.Controls.Add(Me.Label1)
        Me.Name = "replaceoptions"
        Me.Text = "replaceoptions"
        CType(Me.firsttimeval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbtimevals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents simoutname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents simoutreplace As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txttoreplace As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents matname As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents firsttimeval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nbtimevals As System.Windows.Forms.NumericUpDown
    Friend WithEvents saveb As System.Windows.Forms.Button
    Friend WithEvents discardb As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents muinftytb As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nutb As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents matcolor As System.Windows.Forms.TextBox
End Class
