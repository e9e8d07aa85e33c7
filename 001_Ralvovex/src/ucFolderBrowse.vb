''' <summary>
''' A caption, a folder path box and a browse button, like ucFileBrowse but for a folder.
''' </summary>
Public Class ucFolderBrowse

    ''' <summary>Raised when the path text changes, so a settings binding follows it.</summary>
    Public Event FolderpathChanged As EventHandler

    ''' <summary>The caption beside the box, not part of the path.</summary>
    Public Property Folderlabel() As String
        Get
            Return lblFolder.Text
        End Get
        Set(ByVal value As String)
            lblFolder.Text = value
        End Set
    End Property

    Public Property Folderpath() As String
        Get
            Return txtFolderpath.Text
        End Get
        Set(ByVal value As String)
            txtFolderpath.Text = value
        End Set
    End Property

    Private Sub txtFolderpath_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFolderpath.TextChanged
        RaiseEvent FolderpathChanged(Me, e)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        ' BrowseForFolder gives "" on cancel, which keeps the path as it was.
        Dim strFolder As String = clsFileUtils.BrowseForFolder(txtFolderpath.Text)
        If strFolder <> "" Then txtFolderpath.Text = strFolder
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
