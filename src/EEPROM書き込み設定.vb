' Keeps three EEPROM options in My.Settings as separate flags (L, M, H), treated as a choice of
' one: the load handler checks the matching radio button, and the closing handler writes the
' chosen one back.
Imports System.Windows.Forms

Public Class EEPROM書き込み設定
    Private Sub EEPROM書き込み設定_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first true flag in L, M, H order wins; if none is set, no button starts checked.
        If My.Settings.EEP_L Then
            RadioButton_L.Checked = True
        ElseIf My.Settings.EEP_M Then
            RadioButton_M.Checked = True
        ElseIf My.Settings.EEP_H Then
            RadioButton_H.Checked = True
        End If

    End Sub

    Private Sub EEP書込み設定_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only one flag is set true, so the next load sees one choice. If no button is checked,
        ' the stored flags stay as they were.
        If RadioButton_L.Checked Then
            My.Settings.EEP_L = True
            My.Settings.EEP_M = False
            My.Settings.EEP_H = False
        ElseIf RadioButton_M.Checked Then
            My.Settings.EEP_L = False
            My.Settings.EEP_M = True
            My.Settings.EEP_H = False
        ElseIf RadioButton_H.Checked Then
            My.Settings.EEP_L = False
            My.Settings.EEP_M = False
            My.Settings.EEP_H = True
        End If
    End Sub
End Class
