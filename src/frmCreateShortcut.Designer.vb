<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateShortcut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateShortcut))
        Me.lblTarget = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTarget = New System.Windows.Forms.TextBox()
        Me.txtStartIn = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.optionNormal = New System.Windows.Forms.RadioButton()
        Me.optionMinimized = New System.Windows.Forms.RadioButton()
        Me.optionMaximized = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblCharacter = New System.Windows.Forms.Label()
        Me.txtCharacter = New System.Windows.Forms.TextBox()
        Me.chkShift = New System.Windows.Forms.CheckBox()
        Me.chkAlt = New System.Windows.Forms.CheckBox()
        Me.chkCtrl = New System.Windows.Forms.CheckBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dialog_File = New System.Windows.Forms.OpenFileDialog()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.Location = New System.Drawing.Point(12, 91)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Size = New System.Drawing.Size(395, 51)
        Me.lblTarget.TabIndex = 3
        Me.lblTarget.Text = "&Target (Path to .EXE File or Data File That Will Be Invoked)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example: C:\Program Files\Mic" & _
    "rosoft Office\Office14\Excel.exe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example: c:\MyLetters\LetterToJane.doc"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "&Start In (Working Directory) -- Optional"
        '
        'txtTarget
        '
        Me.txtTarget.Location = New System.Drawing.Point(12, 145)
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.Size = New System.Drawing.Size(413, 22)
        Me.txtTarget.TabIndex = 4
        '
        'txtStartIn
        '
        Me.txtStartIn.Location = New System.Drawing.Point(12, 205)
        Me.txtStartIn.Name = "txtStartIn"
        Me.txtStartIn.Size = New System.Drawing.Size(457, 22)
        Me.txtStartIn.TabIndex = 8
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(394, 354)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 29)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Create"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(394, 384)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 30)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'optionNormal
        '
        Me.optionNormal.AutoSize = True
        Me.optionNormal.Location = New System.Drawing.Point(23, 23)
        Me.optionNormal.Name = "optionNormal"
        Me.optionNormal.Size = New System.Drawing.Size(74, 21)
        Me.optionNormal.TabIndex = 10
        Me.optionNormal.TabStop = True
        Me.optionNormal.Text = "Normal"
        Me.optionNormal.UseVisualStyleBackColor = True
        '
        'optionMinimized
        '
        Me.optionMinimized.AutoSize = True
        Me.optionMinimized.Location = New System.Drawing.Point(104, 23)
        Me.optionMinimized.Name = "optionMinimized"
        Me.optionMinimized.Size = New System.Drawing.Size(91, 21)
        Me.optionMinimized.TabIndex = 11
        Me.optionMinimized.TabStop = True
        Me.optionMinimized.Text = "Minimized"
        Me.optionMinimized.UseVisualStyleBackColor = True
        '
        'optionMaximized
        '
        Me.optionMaximized.AutoSize = True
        Me.optionMaximized.Location = New System.Drawing.Point(204, 23)
        Me.optionMaximized.Name = "optionMaximized"
        Me.optionMaximized.Size = New System.Drawing.Size(94, 21)
        Me.optionMaximized.TabIndex = 12
        Me.optionMaximized.TabStop = True
        Me.optionMaximized.Text = "Maximized"
        Me.optionMaximized.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optionNormal)
        Me.GroupBox1.Controls.Add(Me.optionMaximized)
        Me.GroupBox1.Controls.Add(Me.optionMinimized)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 56)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "&Window Style"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblCharacter)
        Me.GroupBox2.Controls.Add(Me.txtCharacter)
        Me.GroupBox2.Controls.Add(Me.chkShift)
        Me.GroupBox2.Controls.Add(Me.chkAlt)
        Me.GroupBox2.Controls.Add(Me.chkCtrl)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 245)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(463, 103)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Shortcut Key -- Optional"
        '
        'lblCharacter
        '
        Me.lblCharacter.AutoSize = True
        Me.lblCharacter.Location = New System.Drawing.Point(136, 28)
        Me.lblCharacter.Name = "lblCharacter"
        Me.lblCharacter.Size = New System.Drawing.Size(233, 51)
        Me.lblCharacter.TabIndex = 23
        Me.lblCharacter.Text = "Single character (A-Z,0-9) with at" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "least two modifiers or a function key" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F1-F12) wii" & _
    "th or without modifiers"
        '
        'txtCharacter
        '
        Me.txtCharacter.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCharacter.Location = New System.Drawing.Point(384, 40)
        Me.txtCharacter.Name = "txtCharacter"
        Me.txtCharacter.Size = New System.Drawing.Size(40, 27)
        Me.txtCharacter.TabIndex = 22
        Me.txtCharacter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkShift
        '
        Me.chkShift.AutoSize = True
        Me.chkShift.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkShift.Location = New System.Drawing.Point(47, 71)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(58, 21)
        Me.chkShift.TabIndex = 21
        Me.chkShift.Text = "Shift"
        Me.chkShift.UseVisualStyleBackColor = True
        '
        'chkAlt
        '
        Me.chkAlt.AutoSize = True
        Me.chkAlt.ForeColor = System.Drawing.Color.Blue
        Me.chkAlt.Location = New System.Drawing.Point(47, 21)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(46, 21)
        Me.chkAlt.TabIndex = 19
        Me.chkAlt.Text = "Alt"
        Me.chkAlt.UseVisualStyleBackColor = True
        '
        'chkCtrl
        '
        Me.chkCtrl.AutoSize = True
        Me.chkCtrl.ForeColor = System.Drawing.Color.Red
        Me.chkCtrl.Location = New System.Drawing.Point(47, 46)
        Me.chkCtrl.Name = "chkCtrl"
        Me.chkCtrl.Size = New System.Drawing.Size(51, 21)
        Me.chkCtrl.TabIndex = 20
        Me.chkCtrl.Text = "Ctrl"
        Me.chkCtrl.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(12, 55)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(457, 22)
        Me.txtFileName.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(276, 34)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "&File Name for Shortcut (Without Extension)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example: MyExpenses"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Image = My.Resources.Resources.Browse
        Me.cmdBrowse.Location = New System.Drawing.Point(431, 145)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(38, 22)
        Me.cmdBrowse.TabIndex = 13
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'frmCreateShortcut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 428)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtStartIn)
        Me.Controls.Add(Me.txtTarget)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTarget)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCreateShortcut"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create a Local Desktop Shortcut"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTarget As System.Windows.Forms.TextBox
    Friend WithEvents txtStartIn As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents optionNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optionMinimized As System.Windows.Forms.RadioButton
    Friend WithEvents optionMaximized As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCharacter As System.Windows.Forms.Label
    Friend WithEvents txtCharacter As System.Windows.Forms.TextBox
    Friend WithEvents chkShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlt As System.Windows.Forms.CheckBox
    Friend WithEvents chkCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dialog_File As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
End Class
