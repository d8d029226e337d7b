<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGOptionsDialog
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.FolderTextBox = New System.Windows.Forms.TextBox()
        Me.RandomizePictureCheckBox = New System.Windows.Forms.CheckBox()
        Me.StartWithWindowsCheckBox = New System.Windows.Forms.CheckBox()
        Me.MinimizeOnStartCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TimeUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SelectFolderButton = New System.Windows.Forms.Button()
        Me.SelectFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.BGToolTipCheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TimeUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(198, 183)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'FolderTextBox
        '
        Me.FolderTextBox.Location = New System.Drawing.Point(12, 25)
        Me.FolderTextBox.Name = "FolderTextBox"
        Me.FolderTextBox.ReadOnly = True
        Me.FolderTextBox.Size = New System.Drawing.Size(293, 20)
        Me.FolderTextBox.TabIndex = 1
        '
        'RandomizePictureCheckBox
        '
        Me.RandomizePictureCheckBox.AutoSize = True
        Me.RandomizePictureCheckBox.Location = New System.Drawing.Point(12, 76)
        Me.RandomizePictureCheckBox.Name = "RandomizePictureCheckBox"
        Me.RandomizePictureCheckBox.Size = New System.Drawing.Size(115, 17)
        Me.RandomizePictureCheckBox.TabIndex = 2
        Me.RandomizePictureCheckBox.Text = "Randomize Picture"
        Me.RandomizePictureCheckBox.UseVisualStyleBackColor = True
        '
        'StartWithWindowsCheckBox
        '
        Me.StartWithWindowsCheckBox.AutoSize = True
        Me.StartWithWindowsCheckBox.Location = New System.Drawing.Point(12, 100)
        Me.StartWithWindowsCheckBox.Name = "StartWithWindowsCheckBox"
        Me.StartWithWindowsCheckBox.Size = New System.Drawing.Size(117, 17)
        Me.StartWithWindowsCheckBox.TabIndex = 3
        Me.StartWithWindowsCheckBox.Text = "Start with Windows"
        Me.StartWithWindowsCheckBox.UseVisualStyleBackColor = True
        '
        'MinimizeOnStartCheckBox
        '
        Me.MinimizeOnStartCheckBox.AutoSize = True
        Me.MinimizeOnStartCheckBox.Location = New System.Drawing.Point(12, 124)
        Me.MinimizeOnStartCheckBox.Name = "MinimizeOnStartCheckBox"
        Me.MinimizeOnStartCheckBox.Size = New System.Drawing.Size(106, 17)
        Me.MinimizeOnStartCheckBox.TabIndex = 4
        Me.MinimizeOnStartCheckBox.Text = "Minimize on Start"
        Me.MinimizeOnStartCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Folder to search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Minutes:"
        '
        'TimeUpDown
        '
        Me.TimeUpDown.Location = New System.Drawing.Point(62, 50)
        Me.TimeUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.TimeUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.TimeUpDown.Name = "TimeUpDown"
        Me.TimeUpDown.Size = New System.Drawing.Size(42, 20)
        Me.TimeUpDown.TabIndex = 7
        Me.TimeUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'SelectFolderButton
        '
        Me.SelectFolderButton.Image = My.Resources.Resources.open16
        Me.SelectFolderButton.Location = New System.Drawing.Point(311, 23)
        Me.SelectFolderButton.Name = "SelectFolderButton"
        Me.SelectFolderButton.Size = New System.Drawing.Size(34, 23)
        Me.SelectFolderButton.TabIndex = 8
        Me.SelectFolderButton.UseVisualStyleBackColor = True
        '
        'BGToolTipCheckBox
        '
        Me.BGToolTipCheckBox.AutoSize = True
        Me.BGToolTipCheckBox.Location = New System.Drawing.Point(12, 148)
        Me.BGToolTipCheckBox.Name = "BGToolTipCheckBox"
        Me.BGToolTipCheckBox.Size = New System.Drawing.Size(76, 17)
        Me.BGToolTipCheckBox.TabIndex = 9
        Me.BGToolTipCheckBox.Text = "Show Tips"
        Me.BGToolTipCheckBox.UseVisualStyleBackColor = True
        '
        'BGOptionsDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(356, 224)
        Me.Controls.Add(Me.BGToolTipCheckBox)
        Me.Controls.Add(Me.SelectFolderButton)
        Me.Controls.Add(Me.TimeUpDown)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MinimizeOnStartCheckBox)
        Me.Controls.Add(Me.StartWithWindowsCheckBox)
        Me.Controls.Add(Me.RandomizePictureCheckBox)
        Me.Controls.Add(Me.FolderTextBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BGOptionsDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dialog1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.TimeUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents FolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RandomizePictureCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StartWithWindowsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinimizeOnStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimeUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SelectFolderButton As System.Windows.Forms.Button
    Friend WithEvents SelectFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BGToolTipCheckBox As System.Windows.Forms.CheckBox
End Class
