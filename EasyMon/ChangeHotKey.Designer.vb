<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeHotKey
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
        Me.cbAlt = New System.Windows.Forms.CheckBox()
        Me.cbShift = New System.Windows.Forms.CheckBox()
        Me.cbCtrl = New System.Windows.Forms.CheckBox()
        Me.cbWin = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lResult = New System.Windows.Forms.Label()
        Me.lHotkey = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 114)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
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
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'cbAlt
        '
        Me.cbAlt.AutoSize = True
        Me.cbAlt.Location = New System.Drawing.Point(236, 42)
        Me.cbAlt.Name = "cbAlt"
        Me.cbAlt.Size = New System.Drawing.Size(38, 17)
        Me.cbAlt.TabIndex = 9
        Me.cbAlt.Text = "Alt"
        Me.cbAlt.UseVisualStyleBackColor = True
        '
        'cbShift
        '
        Me.cbShift.AutoSize = True
        Me.cbShift.Location = New System.Drawing.Point(183, 42)
        Me.cbShift.Name = "cbShift"
        Me.cbShift.Size = New System.Drawing.Size(47, 17)
        Me.cbShift.TabIndex = 8
        Me.cbShift.Text = "Shift"
        Me.cbShift.UseVisualStyleBackColor = True
        '
        'cbCtrl
        '
        Me.cbCtrl.AutoSize = True
        Me.cbCtrl.Location = New System.Drawing.Point(136, 42)
        Me.cbCtrl.Name = "cbCtrl"
        Me.cbCtrl.Size = New System.Drawing.Size(41, 17)
        Me.cbCtrl.TabIndex = 7
        Me.cbCtrl.Text = "Ctrl"
        Me.cbCtrl.UseVisualStyleBackColor = True
        '
        'cbWin
        '
        Me.cbWin.AutoSize = True
        Me.cbWin.Location = New System.Drawing.Point(65, 42)
        Me.cbWin.Name = "cbWin"
        Me.cbWin.Size = New System.Drawing.Size(65, 17)
        Me.cbWin.TabIndex = 10
        Me.cbWin.Text = "Win key"
        Me.cbWin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(62, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Combination of keys:"
        '
        'lResult
        '
        Me.lResult.AutoSize = True
        Me.lResult.Location = New System.Drawing.Point(62, 72)
        Me.lResult.Name = "lResult"
        Me.lResult.Size = New System.Drawing.Size(228, 13)
        Me.lResult.TabIndex = 12
        Me.lResult.Text = "To move an application, you will need to press:"
        '
        'lHotkey
        '
        Me.lHotkey.AutoSize = True
        Me.lHotkey.Location = New System.Drawing.Point(91, 95)
        Me.lHotkey.Name = "lHotkey"
        Me.lHotkey.Size = New System.Drawing.Size(51, 13)
        Me.lHotkey.TabIndex = 13
        Me.lHotkey.Text = """Not set"""
        '
        'ChangeHotKey
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 155)
        Me.Controls.Add(Me.lHotkey)
        Me.Controls.Add(Me.lResult)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbWin)
        Me.Controls.Add(Me.cbAlt)
        Me.Controls.Add(Me.cbShift)
        Me.Controls.Add(Me.cbCtrl)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeHotKey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Hot Key combination"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cbAlt As System.Windows.Forms.CheckBox
    Friend WithEvents cbShift As System.Windows.Forms.CheckBox
    Friend WithEvents cbCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents cbWin As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lResult As System.Windows.Forms.Label
    Friend WithEvents lHotkey As System.Windows.Forms.Label

End Class
