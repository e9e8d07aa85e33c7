Imports Redemption

''' <summary>
''' Lists the MAPI profiles of rdmSession; OK puts the chosen one into My.Settings.strProfile.
''' </summary>
Public Class frmProfiles

    Public rdmSession As RDOSession

    ''' <summary>
    ''' Rebuilds the list from the session's profiles each time the dialog opens, counting from 1,
    ''' and preselects the saved profile when it appears in the list.
    ''' </summary>
    Private Sub frmProfiles_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lstProfiles.Items.Clear()
        For intAt As Integer = 1 To rdmSession.Profiles.Count
            lstProfiles.Items.Add(rdmSession.Profiles.Item(intAt))
        Next
        lstProfiles.SelectedItem = My.Settings.strProfile
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' With nothing selected, OK leaves strProfile unchanged; the caller saves the settings on
        ' OK and reloads them on Cancel.
        If lstProfiles.SelectedItem IsNot Nothing Then My.Settings.strProfile = CStr(lstProfiles.SelectedItem)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
