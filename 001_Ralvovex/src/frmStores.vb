Imports Redemption

''' <summary>
''' Lists the stores of the profile with tick boxes. Columns: 0 tick, 1 profile, 2 store name,
''' 3 folder of its file, 4 file name, 5 EntryID. Stores already chosen start ticked.
''' </summary>
Public Class frmStores

    Public rdmSession As RDOSession
    Public frmLog As frmLog

    Private Sub frmStores_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Logs on only if the session is not already logged on, and logs off at the end only in that
        ' case, so a session opened elsewhere stays open.
        Dim boolSessionPrevLoggedOn As Boolean = rdmSession.LoggedOn
        If Not boolSessionPrevLoggedOn Then
            frmLog.LogAppend("Logging on to '" & My.Settings.strProfile & "'...", True, False)
            rdmSession.Logon(My.Settings.strProfile)
            frmLog.LogAppend("OK", False, False)
        End If

        TbStoresDataGridView.Rows.Clear()
        For intAt As Integer = 1 To rdmSession.Stores.Count
            With rdmSession.Stores.Item(intAt)
                Dim bChosen As Boolean = My.Settings.strsStores.Cast(Of String)().Any(Function(s) s.EndsWith("|" & .EntryID))
                TbStoresDataGridView.Rows.Add(bChosen, My.Settings.strProfile, .Name,
                    clsFileUtils.PathPart(.PstPath, clsFileUtils.PathParts.Folder),
                    clsFileUtils.PathPart(.PstPath, clsFileUtils.PathParts.File), .EntryID)
            End With
        Next
        If Not boolSessionPrevLoggedOn Then rdmSession.Logoff()
        TbStoresDataGridView.AutoResizeColumns()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Commits a tick still being edited.
        TbStoresDataGridView.EndEdit()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
