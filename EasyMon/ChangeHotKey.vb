''' <summary>
''' Lets the user pick which modifier keys form the hotkey: load copies the four saved flags into
''' checkboxes, any checkbox change refreshes the preview label, and OK saves them back.
''' </summary>
Public Class ChangeHotKey

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.keyWin = cbWin.Checked
        My.Settings.keyCtrl = cbCtrl.Checked
        My.Settings.keyShift = cbShift.Checked
        My.Settings.keyAlt = cbAlt.Checked
        ' Persists the flags before reporting OK.
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves the saved flags unchanged, discarding checkbox edits.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ChangeHotKey_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cbWin.Checked = My.Settings.keyWin
        cbCtrl.Checked = My.Settings.keyCtrl
        cbShift.Checked = My.Settings.keyShift
        cbAlt.Checked = My.Settings.keyAlt
        ' Needed because setting Checked only raises CheckedChanged when the value differs, so the
        ' label could otherwise stay unset.
        lHotkey.Text = Util.getHotKeyLabel(cbWin.Checked, cbCtrl.Checked, cbShift.Checked, cbAlt.Checked)
    End Sub

    Private Sub cbKeyChanged(sender As System.Object, e As System.EventArgs) Handles cbAlt.CheckedChanged, cbWin.CheckedChanged, cbShift.CheckedChanged, cbCtrl.CheckedChanged
        lHotkey.Text = Util.getHotKeyLabel(cbWin.Checked, cbCtrl.Checked, cbShift.Checked, cbAlt.Checked)
    End Sub
End Class
