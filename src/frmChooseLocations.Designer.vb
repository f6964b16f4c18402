<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChooseLocations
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChooseLocations))
        Me.chkSearchDesktop = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSearchFavorites = New System.Windows.Forms.CheckBox()
        Me.chkSearchStartMenu = New System.Windows.Forms.CheckBox()
        Me.chkSearchCommonStartMenu = New System.Windows.Forms.CheckBox()
        Me.chkSearchStartup = New System.Windows.Forms.CheckBox()
        Me.chkSearchCommonStartup = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkSearchDesktop
        '
        Me.chkSearchDesktop.AutoSize = True
        Me.chkSearchDesktop.Location = New System.Drawing.Point(55, 106)
        Me.chkSearchDesktop.Name = "chkSearchDesktop"
        Me.chkSearchDesktop.Size = New System.Drawing.Size(82, 21)
        Me.chkSearchDesktop.TabIndex = 3
        Me.chkSearchDesktop.Text = "Desktop"
        Me.chkSearchDesktop.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(350, 226)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 28)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(350, 192)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 28)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(414, 58)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Please choose the locations you want" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to search for shortcuts"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSearchFavorites
        '
        Me.chkSearchFavorites.AutoSize = True
        Me.chkSearchFavorites.Location = New System.Drawing.Point(55, 131)
        Me.chkSearchFavorites.Name = "chkSearchFavorites"
        Me.chkSearchFavorites.Size = New System.Drawing.Size(88, 21)
        Me.chkSearchFavorites.TabIndex = 10
        Me.chkSearchFavorites.Text = "Favorites"
        Me.chkSearchFavorites.UseVisualStyleBackColor = True
        '
        'chkSearchStartMenu
        '
        Me.chkSearchStartMenu.AutoSize = True
        Me.chkSearchStartMenu.Location = New System.Drawing.Point(55, 156)
        Me.chkSearchStartMenu.Name = "chkSearchStartMenu"
        Me.chkSearchStartMenu.Size = New System.Drawing.Size(99, 21)
        Me.chkSearchStartMenu.TabIndex = 11
        Me.chkSearchStartMenu.Text = "Start Menu"
        Me.chkSearchStartMenu.UseVisualStyleBackColor = True
        '
        'chkSearchCommonStartMenu
        '
        Me.chkSearchCommonStartMenu.AutoSize = True
        Me.chkSearchCommonStartMenu.Location = New System.Drawing.Point(55, 231)
        Me.chkSearchCommonStartMenu.Name = "chkSearchCommonStartMenu"
        Me.chkSearchCommonStartMenu.Size = New System.Drawing.Size(158, 21)
        Me.chkSearchCommonStartMenu.TabIndex = 12
        Me.chkSearchCommonStartMenu.Text = "Common Start Menu"
        Me.chkSearchCommonStartMenu.UseVisualStyleBackColor = True
        '
        'chkSearchStartup
        '
        Me.chkSearchStartup.AutoSize = True
        Me.chkSearchStartup.Location = New System.Drawing.Point(55, 181)
        Me.chkSearchStartup.Name = "chkSearchStartup"
        Me.chkSearchStartup.Size = New System.Drawing.Size(120, 21)
        Me.chkSearchStartup.TabIndex = 13
        Me.chkSearchStartup.Text = "Startup Folder"
        Me.chkSearchStartup.UseVisualStyleBackColor = True
        '
        'chkSearchCommonStartup
        '
        Me.chkSearchCommonStartup.AutoSize = True
        Me.chkSearchCommonStartup.Location = New System.Drawing.Point(55, 206)
        Me.chkSearchCommonStartup.Name = "chkSearchCommonStartup"
        Me.chkSearchCommonStartup.Size = New System.Drawing.Size(179, 21)
        Me.chkSearchCommonStartup.TabIndex = 14
        Me.chkSearchCommonStartup.Text = "Common Startup Folder"
        Me.chkSearchCommonStartup.UseVisualStyleBackColor = True
        '
        'frmChooseLocations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 274)
        Me.Controls.Add(Me.chkSearchCommonStartup)
        Me.Controls.Add(Me.chkSearchStartup)
        Me.Controls.Add(Me.chkSearchCommonStartMenu)
        Me.Controls.Add(Me.chkSearchStartMenu)
        Me.Controls.Add(Me.chkSearchFavorites)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.chkSearchDesktop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChooseLocations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Locations To Search"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSearchDesktop As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSearchFavorites As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchStartMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchCommonStartMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchCommonStartup As System.Windows.Forms.CheckBox
End Class
