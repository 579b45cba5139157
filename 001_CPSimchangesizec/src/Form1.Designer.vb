<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.openb = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ofdt = New System.Windows.Forms.TextBox()
        Me.saveb = New System.Windows.Forms.Button()
        Me.sfdt = New System.Windows.Forms.TextBox()
        Me.outputreplacel = New System.Windows.Forms.Label()
        Me.rtt = New System.Windows.Forms.TextBox()
        Me.gobt = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nbout = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.firstsize = New System.Windows.Forms.NumericUpDown()
        Me.finalsize = New System.Windows.Forms.NumericUpDown()
        CType(Me.nbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firstsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.finalsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'openb
        '
        Me.openb.Location = New System.Drawing.Point(25, 16)
        Me.openb.Name = "openb"
        Me.openb.Size = New System.Drawing.Size(135, 26)
        Me.openb.TabIndex = 0
        Me.openb.Text = "Open Base script"
        Me.openb.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ofdt
        '
        Me.ofdt.Location = New System.Drawing.Point(25, 48)
        Me.ofdt.Name = "ofdt"
        Me.ofdt.Size = New System.Drawing.Size(237, 20)
        Me.ofdt.TabIndex = 1
        '
        'saveb
        '
        Me.saveb.Location = New System.Drawing.Point(25, 92)
        Me.saveb.Name = "saveb"
        Me.saveb.Size = New System.Drawing.Size(132, 27)
        Me.saveb.TabIndex = 2
        Me.saveb.Text = "Save Script"
        Me.saveb.UseVisualStyleBackColor = True
        '
        'sfdt
        '
        Me.sfdt.Location = New System.Drawing.Point(25, 125)
        Me.sfdt.Name = "sfdt"
        Me.sfdt.Size = New System.Drawing.Size(237, 20)
        Me.sfdt.TabIndex = 3
        '
        'outputreplacel
        '
        Me.outputreplacel.AutoSize = True
        Me.outputreplacel.Location = New System.Drawing.Point(22, 163)
        Me.outputreplacel.Name = "outputreplacel"
        Me.outputreplacel.Size = New System.Drawing.Size(101, 13)
        Me.outputreplacel.TabIndex = 4
        Me.outputreplacel.Text = "[output] replace text"
        '
        'rtt
        '
        Me.rtt.Location = New System.Drawing.Point(25, 179)
        Me.rtt.Name = "rtt"
        Me.rtt.Size = New System.Drawing.Size(237, 20)
        Me.rtt.TabIndex = 5
        '
        'gobt
        '
        Me.gobt.Location = New System.Drawing.Point(78, 214)
        Me.gobt.Name = "gobt"
        Me.gobt.Size = New System.Drawing.Size(124, 33)
        Me.gobt.TabIndex = 6
        Me.gobt.Text = "Go!"
        Me.gobt.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(299, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nboutput"
        '
        'nbout
        '
        Me.nbout.Location = New System.Drawing.Point(291, 48)
        Me.nbout.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nbout.Name = "nbout"
        Me.nbout.Size = New System.Drawing.Size(120, 20)
        Me.nbout.TabIndex = 8
        Me.nbout.Value = New Decimal(New Integer() {81, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(292, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "basesize (nm)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(295, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "finalsize (nm)"
        '
        'firstsize
        '
        Me.firstsize.DecimalPlaces = 3
        Me.firstsize.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.firstsize.Location = New System.Drawing.Point(291, 125)
        Me.firstsize.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.firstsize.Name = "firstsize"
        Me.firstsize.Size = New System.Drawing.Size(120, 20)
        Me.firstsize.TabIndex = 11
        Me.firstsize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'finalsize
        '
        Me.finalsize.DecimalPlaces = 3
        Me.finalsize.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.finalsize.Location = New System.Drawing.Point(291, 179)
        Me.finalsize.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.finalsize.Name = "finalsize"
        Me.finalsize.Size = New System.Drawing.Size(120, 20)
        Me.finalsize.TabIndex = 12
        Me.finalsize.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 259)
        Me.Controls.Add(Me.finalsize)
        Me.Controls.Add(Me.firstsize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nbout)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gobt)
        Me.Controls.Add(Me.rtt)
        Me.Controls.Add(Me.outputreplacel)
        Me.Controls.Add(Me.sfdt)
        Me.Controls.Add(Me.saveb)
        Me.Controls.Add(Me.ofdt)
        Me.Controls.Add(Me.openb)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.nbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firstsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.finalsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents openb As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdt As System.Windows.Forms.TextBox
    Friend WithEvents saveb As System.Windows.Forms.Button
    Friend WithEvents sfdt As System.Windows.Forms.TextBox
    Friend WithEvents outputreplacel As System.Windows.Forms.Label
    Friend WithEvents rtt As System.Windows.Forms.TextBox
    Friend WithEvents gobt As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nbout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents firstsize As System.Windows.Forms.NumericUpDown
    Friend WithEvents finalsize As System.Windows.Forms.NumericUpDown

End Class
