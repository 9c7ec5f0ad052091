<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddShortcut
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.SLocation = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.KeyBox = New System.Windows.Forms.TextBox
        Me.Ctrl = New System.Windows.Forms.CheckBox
        Me.Shift = New System.Windows.Forms.CheckBox
        Me.Alt = New System.Windows.Forms.CheckBox
        Me.Autorun = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Count = New System.Windows.Forms.NumericUpDown
        Me.CClose = New System.Windows.Forms.CheckBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.Count, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Script:"
        '
        'SLocation
        '
        Me.SLocation.Location = New System.Drawing.Point(60, 12)
        Me.SLocation.Name = "SLocation"
        Me.SLocation.Size = New System.Drawing.Size(150, 20)
        Me.SLocation.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(216, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Key:"
        '
        'KeyBox
        '
        Me.KeyBox.Location = New System.Drawing.Point(60, 42)
        Me.KeyBox.Name = "KeyBox"
        Me.KeyBox.ReadOnly = True
        Me.KeyBox.Size = New System.Drawing.Size(70, 20)
        Me.KeyBox.TabIndex = 4
        Me.KeyBox.Text = "Press a key"
        '
        'Ctrl
        '
        Me.Ctrl.AutoSize = True
        Me.Ctrl.Location = New System.Drawing.Point(140, 44)
        Me.Ctrl.Name = "Ctrl"
        Me.Ctrl.Size = New System.Drawing.Size(41, 17)
        Me.Ctrl.TabIndex = 5
        Me.Ctrl.Text = "Ctrl"
        Me.Ctrl.UseVisualStyleBackColor = True
        '
        'Shift
        '
        Me.Shift.AutoSize = True
        Me.Shift.Location = New System.Drawing.Point(185, 44)
        Me.Shift.Name = "Shift"
        Me.Shift.Size = New System.Drawing.Size(47, 17)
        Me.Shift.TabIndex = 6
        Me.Shift.Text = "Shift"
        Me.Shift.UseVisualStyleBackColor = True
        '
        'Alt
        '
        Me.Alt.AutoSize = True
        Me.Alt.Location = New System.Drawing.Point(238, 44)
        Me.Alt.Name = "Alt"
        Me.Alt.Size = New System.Drawing.Size(38, 17)
        Me.Alt.TabIndex = 7
        Me.Alt.Text = "Alt"
        Me.Alt.UseVisualStyleBackColor = True
        '
        'Autorun
        '
        Me.Autorun.AutoSize = True
        Me.Autorun.Location = New System.Drawing.Point(15, 76)
        Me.Autorun.Name = "Autorun"
        Me.Autorun.Size = New System.Drawing.Size(63, 17)
        Me.Autorun.TabIndex = 8
        Me.Autorun.Text = "Autorun"
        Me.Autorun.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(90, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Count:"
        '
        'Count
        '
        Me.Count.Location = New System.Drawing.Point(134, 75)
        Me.Count.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Count.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Count.Name = "Count"
        Me.Count.Size = New System.Drawing.Size(50, 20)
        Me.Count.TabIndex = 10
        Me.Count.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CClose
        '
        Me.CClose.AutoSize = True
        Me.CClose.Location = New System.Drawing.Point(196, 76)
        Me.CClose.Name = "CClose"
        Me.CClose.Size = New System.Drawing.Size(80, 17)
        Me.CClose.TabIndex = 11
        Me.CClose.Text = "Close after"
        Me.CClose.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(144, 110)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 12
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(215, 110)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "Cancel"
        '
        'AddShortcut
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(294, 145)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SLocation)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.KeyBox)
        Me.Controls.Add(Me.Ctrl)
        Me.Controls.Add(Me.Shift)
        Me.Controls.Add(Me.Alt)
        Me.Controls.Add(Me.Autorun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Count)
        Me.Controls.Add(Me.CClose)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddShortcut"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Shortcut"
        CType(Me.Count, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SLocation As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents KeyBox As System.Windows.Forms.TextBox
    Friend WithEvents Ctrl As System.Windows.Forms.CheckBox
    Friend WithEvents Shift As System.Windows.Forms.CheckBox
    Friend WithEvents Alt As System.Windows.Forms.CheckBox
    Friend WithEvents Autorun As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Count As System.Windows.Forms.NumericUpDown
    Friend WithEvents CClose As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
