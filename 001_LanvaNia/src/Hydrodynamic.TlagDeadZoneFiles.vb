' Enables the TLAG and dead-zone file pickers only when their options call for them, and copies a
' path chosen in a file dialog into the matching text box.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Management
Imports System.ComponentModel
Partial Public Class Hydrodynamic
    Inherits System.Windows.Forms.Form

    Private Sub ComboBarotropicRadiation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBarotropicRadiation.SelectedIndexChanged
        ' Matches the shown text, not the index, so only the entry reading 3 enables the TLAG
        ' path; other choices disable it but keep any typed path.
        If ComboBarotropicRadiation.Text = "3" Then
            txtTLAGFile.Enabled = True
            btnBrowseTLAG.Enabled = True
        Else
            txtTLAGFile.Enabled = False
            btnBrowseTLAG.Enabled = False
        End If
    End Sub

    Private Sub btnBrowseTLAG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTLAG.Click
        ' Cancelling the dialog leaves the current path unchanged.
        If OpenFileTLAG.ShowDialog = DialogResult.OK Then
            txtTLAGFile.Text = OpenFileTLAG.FileName()
        End If
    End Sub

    Private Sub btnBrowseDeadZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDeadZone.Click
        If OpenFileDeadZone.ShowDialog = DialogResult.OK Then
            txtDeadZoneFile.Text = OpenFileDeadZone.FileName()
        End If
    End Sub

    'Dead zones file
    Private Sub chkDeadZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeadZone.CheckedChanged
        ' Unchecking disables both controls without clearing the path.
        txtDeadZoneFile.Enabled = chkDeadZone.Checked
        btnBrowseDeadZone.Enabled = chkDeadZone.Checked
    End Sub

End Class
