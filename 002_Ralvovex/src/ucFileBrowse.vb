''' <summary>
''' Holds a file path in a text box and a file name in a label, lets the user replace the path
''' through a browse dialog, and reveals the path in Windows Explorer from the link.
''' </summary>
Public Class ucFileBrowse

    Public Property Filename() As String
        Get
            Return lblFileName.Text
        End Get
        Set(ByVal value As String)
            lblFileName.Text = value
        End Set
    End Property

    Public Property Filepath() As String
        Get
            Return txtFilepath.Text
        End Get
        Set(ByVal value As String)
            txtFilepath.Text = value
        End Set
    End Property

    Private Sub lnklblOpen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblOpen.LinkClicked
        Dim strOpenPath As String
        If System.IO.File.Exists(txtFilepath.Text) Then
            strOpenPath = txtFilepath.Text
        Else
            strOpenPath = clsFileUtils.GetDeepestExistingFolder(txtFilepath.Text)
        End If
        ' Explorer's /select switch opens the containing folder with the item highlighted, and the
        ' quotes keep paths with spaces as one argument; a missing file falls back to its deepest
        ' existing folder.
        clsUtils.StartProcess("explorer.exe", "/select,""" & strOpenPath & """", System.Diagnostics.ProcessWindowStyle.Normal)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        txtFilepath.Text = clsFileUtils.BrowseForFile(txtFilepath.Text)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
