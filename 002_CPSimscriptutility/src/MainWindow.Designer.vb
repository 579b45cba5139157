<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainwin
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
        Me.loadscriptbt = New System.Windows.Forms.Button()
        Me.loadpolefilebt = New System.Windows.Forms.Button()
        Me.scriptfilename = New System.Windows.Forms.TextBox()
        Me.polefilename = New System.Windows.Forms.TextBox()
        Me.outputfilebt = New System.Windows.Forms.Button()
        Me.savefiledialog = New System.Windows.Forms.SaveFileDialog()
        Me.openfiledialog = New System.Windows.Forms.OpenFileDialog()
        Me.generatebt = New System.Windows.Forms.Button()
        Me.outputscriptpath = New System.Windows.Forms.TextBox()
        Me.openoptions = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'loadscriptbt
        '
        Me.loadscriptbt.Location = New System.Drawing.Point(12, 14)
        Me.loadscriptbt.Name = "loadscriptbt"
        Me.loadscriptbt.Size = New System.Drawing.Size(130, 27)
        Me.loadscriptbt.TabIndex = 0
        Me.loadscriptbt.Text = "Load base script"
        Me.loadscriptbt.UseVisualStyleBackColor = True
        '
        'loadpolefilebt
        '
        Me.loadpolefilebt.Location = New System.Drawing.Point(148, 14)
        Me.loadpolefilebt.Name = "loadpolefilebt"
        Me.loadpolefilebt.Size = New System.Drawing.Size(124, 27)
        Me.loadpolefilebt.TabIndex = 1
        Me.loadpolefilebt.Text = "Load pole file"
        Me.loadpolefilebt.UseVisualStyleBackColor = True
        '
        'scriptfilename
        '
        Me.scriptfilename.Location = New System.Drawing.Point(12, 53)
        Me.scriptfilename.Name = "scriptfilename"
        Me.scriptfilename.Size = New System.Drawing.Size(130, 20)
        Me.scriptfilename.TabIndex = 2
        '
        'polefilename
        '
        Me.polefilename.Location = New System.Drawing.Point(148, 53)
        Me.polefilename.Name = "polefilename"
        Me.polefilename.Size = New System.Drawing.Size(124, 20)
        Me.polefilename.TabIndex = 3
        '
        'outputfilebt
        '
        Me.outputfilebt.Location = New System.Drawing.Point(14, 86)
        Me.outputfilebt.Name = "outputfilebt"
        Me.outputfilebt.Size = New System.Drawing.Size(128, 29)
        Me.outputfilebt.TabIndex = 4
        Me.outputfilebt.Text = "Choose output file"
        Me.outputfilebt.UseVisualStyleBackColor = True
        '
        'savefiledialog
        '
        '
        'openfiledialog
        '
        Me.openfiledialog.FileName = "OpenFileDialog1"
        '
        'generatebt
        '
        Me.generatebt.Location = New System.Drawing.Point(14, 166)
        Me.generatebt.Name = "generatebt"
        Me.generatebt.Size = New System.Drawing.Size(128, 29)
        Me.generatebt.TabIndex = 5
        Me.generatebt.Text = "Generate batch"
        Me.generatebt.UseVisualStyleBackColor = True
        '
        'outputscriptpath
        '
        Me.outputscriptpath.Location = New System.Drawing.Point(12, 130)
        Me.outputscriptpath.Name = "outputscriptpath"
        Me.outputscriptpath.Size = New System.Drawing.Size(130, 20)
        Me.outputscriptpath.TabIndex = 6
        '
        'openoptions
        '
        Me.openoptions.Location = New System.Drawing.Point(148, 86)
        Me.openoptions.Name = "openoptions"
        Me.openoptions.Size = New System.Drawing.Size(124, 28)
        Me.openoptions.TabIndex = 7
        Me.openoptions.Text = "Options"
        Me.openoptions.UseVisualStyleBackColor = True
        '
        'mainwin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.openoptions)
        Me.Controls.Add(Me.outputscriptpath)
        Me.Controls.Add(Me.generatebt)
        Me.Controls.Add(Me.outputfilebt)
        Me.Controls.Add(Me.polefilename)
        Me.Controls.Add(Me.scriptfilename)
        Me.Controls.Add(Me.loadpolefilebt)
        Me.Controls.Add(Me.loadscriptbt)
        Me.Name = "mainwin"
        Me.Text = "CPSim script utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents loadscriptbt As System.Windows.Forms.Button
    Friend WithEvents loadpolefilebt As System.Windows.Forms.Button
    Friend WithEvents scriptfilename As System.Windows.Forms.TextBox
    Friend WithEvents polefilename As System.Windows.Forms.TextBox
    Friend WithEvents outputfilebt As System.Windows.Forms.Button
    Friend WithEvents savefiledialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents openfiledialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents generatebt As System.Windows.Forms.Button
    Friend WithEvents outputscriptpath As System.Windows.Forms.TextBox
    Friend WithEvents openoptions As System.Windows.Forms.Button

End Class
