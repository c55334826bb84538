''' <summary>
''' Lets the player edit names, sound, animation and speed held in My.Settings. Loading copies the
''' stored settings into the controls. OK writes them back, saves, and updates the name labels on
''' Table. Cancel reloads the stored settings and closes.
''' </summary>
Public Class OptionsForm

  Private Sub OptionsOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsOK.Click
' Settings kept by an earlier version are brought in first, so that the choices below are saved over them.
My.Settings.Upgrade()
My.Settings.Sname = PlayerNameTxtBox.Text
My.Settings.Nname = PartnerNameTxtBox.Text
My.Settings.Save()
' Table's labels are read back from the settings, so they show exactly the names just stored.
Table.LblNameN.Text = My.Settings.Nname
Table.LblNameS.Text = My.Settings.Sname

If RBSoundON.Checked = True Then
My.Settings.SoundOn = True
Else
My.Settings.SoundOn = False
End If 

if RBAniOn.Checked = true Then
My.Settings.AnimOn = True
Else
My.Settings.AnimOn = False
End If 

' Each checked speed button sets Speed to 100, 250 or 450 and shows a message. If none is checked,
' Speed keeps its earlier value.
if RBFast.Checked = True Then
My.Settings.Speed = 100
ModMessagMsgBox.Result = ModMessagMsgBox.MBox(My.Settings.Sname & " your game will now pay quickly. Note if you have the animation off and sound of then it will play even faster.", "Right", "", "", 1, "Fast Speed")
End If

if RBNormal.Checked = True Then
My.Settings.Speed = 250
ModMessagMsgBox.Result = ModMessagMsgBox.MBox(My.Settings.Sname & " your game will now pay at normal. Note if you have the animation off and sound of then it will play faster than normal.", "Right", "", "", 1, "Fast Speed")
End If

if RBSlow.Checked = True Then
My.Settings.Speed = 450
ModMessagMsgBox.Result = ModMessagMsgBox.MBox(My.Settings.Sname & " your game will now pay at slowly. Note if you have the animation off and sound of then it will play faster than slow.", "Right", "", "", 1, "Fast Speed")
End If

' A second save stores the sound, animation and speed choices, which are made after the first
' save.
My.Settings.Save()
Me.Close
End Sub

Private Sub OptionsCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsCancel.Click
' Reload drops any setting that was changed in memory but not saved, and then the form closes.
My.Settings.Reload 
Me.Close
End Sub

Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
PlayerNameTxtBox.Text = My.Settings.Sname
PartnerNameTxtBox.Text = My.Settings.Nname

If My.Settings.AnimOn = true then
RBAniOn.Checked= True
Else
RBAniOn.Checked = False
End If

If My.Settings.SoundOn = True Then
RBSoundON.Checked = True
Else
RBSoundON.Checked = False
End If

' A speed button is checked only when Speed is exactly 100, 250 or 450. Any other value leaves
' these buttons untouched by this method.
if My.Settings.Speed = 100 then
RBFast.checked = true
End If

if My.Settings.Speed = 250 then
RBNormal.checked = true
end if

if My.Settings.Speed = 450 then
RBSlow.checked = true
end if

End Sub

Private Sub TargetScoreTxt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

End Sub
End Class
