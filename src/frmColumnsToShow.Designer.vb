<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColumnsToShow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnsToShow))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkShowHotkey = New System.Windows.Forms.CheckBox()
        Me.chkShowCharacter = New System.Windows.Forms.CheckBox()
        Me.chkShowTargetPath = New System.Windows.Forms.CheckBox()
        Me.chkShowStartFolder = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkShowWindowStyle = New System.Windows.Forms.CheckBox()
        Me.chkShowShortcutFile = New System.Windows.Forms.CheckBox()
        Me.chkShowLocation = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 58)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please choose the columns you want" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to see in the main gr" & _
            "id"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkShowHotkey
        '
        Me.chkShowHotkey.AutoSize = True
        Me.chkShowHotkey.Location = New System.Drawing.Point(59, 100)
        Me.chkShowHotkey.Name = "chkShowHotkey"
        Me.chkShowHotkey.Size = New System.Drawing.Size(74, 21)
        Me.chkShowHotkey.TabIndex = 1
        Me.chkShowHotkey.Text = "Hotkey"
        Me.chkShowHotkey.UseVisualStyleBackColor = True
        '
        'chkShowCharacter
        '
        Me.chkShowCharacter.AutoSize = True
        Me.chkShowCharacter.Location = New System.Drawing.Point(59, 127)
        Me.chkShowCharacter.Name = "chkShowCharacter"
        Me.chkShowCharacter.Size = New System.Drawing.Size(165, 21)
        Me.chkShowCharacter.TabIndex = 2
        Me.chkShowCharacter.Text = "Character (in Hotkey)"
        Me.chkShowCharacter.UseVisualStyleBackColor = True
        '
        'chkShowTargetPath
        '
        Me.chkShowTargetPath.AutoSize = True
        Me.chkShowTargetPath.Location = New System.Drawing.Point(59, 181)
        Me.chkShowTargetPath.Name = "chkShowTargetPath"
        Me.chkShowTargetPath.Size = New System.Drawing.Size(101, 21)
        Me.chkShowTargetPath.TabIndex = 3
        Me.chkShowTargetPath.Text = "TargetPath"
        Me.chkShowTargetPath.UseVisualStyleBackColor = True
        '
        'chkShowStartFolder
        '
        Me.chkShowStartFolder.AutoSize = True
        Me.chkShowStartFolder.Location = New System.Drawing.Point(59, 208)
        Me.chkShowStartFolder.Name = "chkShowStartFolder"
        Me.chkShowStartFolder.Size = New System.Drawing.Size(104, 21)
        Me.chkShowStartFolder.TabIndex = 4
        Me.chkShowStartFolder.Text = "Start Folder"
        Me.chkShowStartFolder.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(305, 181)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 28)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(305, 212)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 28)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'chkShowWindowStyle
        '
        Me.chkShowWindowStyle.AutoSize = True
        Me.chkShowWindowStyle.Location = New System.Drawing.Point(59, 237)
        Me.chkShowWindowStyle.Name = "chkShowWindowStyle"
        Me.chkShowWindowStyle.Size = New System.Drawing.Size(114, 21)
        Me.chkShowWindowStyle.TabIndex = 7
        Me.chkShowWindowStyle.Text = "Window Style"
        Me.chkShowWindowStyle.UseVisualStyleBackColor = True
        '
        'chkShowShortcutFile
        '
        Me.chkShowShortcutFile.AutoSize = True
        Me.chkShowShortcutFile.Location = New System.Drawing.Point(59, 266)
        Me.chkShowShortcutFile.Name = "chkShowShortcutFile"
        Me.chkShowShortcutFile.Size = New System.Drawing.Size(109, 21)
        Me.chkShowShortcutFile.TabIndex = 8
        Me.chkShowShortcutFile.Text = "Shortcut File"
        Me.chkShowShortcutFile.UseVisualStyleBackColor = True
        '
        'chkShowLocation
        '
        Me.chkShowLocation.AutoSize = True
        Me.chkShowLocation.Location = New System.Drawing.Point(59, 154)
        Me.chkShowLocation.Name = "chkShowLocation"
        Me.chkShowLocation.Size = New System.Drawing.Size(84, 21)
        Me.chkShowLocation.TabIndex = 9
        Me.chkShowLocation.Text = "Location"
        Me.chkShowLocation.UseVisualStyleBackColor = True
        '
        'frmColumnsToShow
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(467, 318)
        Me.Controls.Add(Me.chkShowLocation)
        Me.Controls.Add(Me.chkShowShortcutFile)
        Me.Controls.Add(Me.chkShowWindowStyle)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.chkShowStartFolder)
        Me.Controls.Add(Me.chkShowTargetPath)
        Me.Controls.Add(Me.chkShowCharacter)
        Me.Controls.Add(Me.chkShowHotkey)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmColumnsToShow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Columns To Show"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkShowHotkey As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCharacter As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTargetPath As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowStartFolder As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents chkShowWindowStyle As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowShortcutFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowLocation As System.Windows.Forms.CheckBox
End Class
