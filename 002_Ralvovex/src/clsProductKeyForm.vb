''' <summary>
''' A dialog that shows the product name and version, opens a link and takes a registration code.
''' Any keystroke in the code box makes Enter press Register instead of OK. When the box loses
''' focus, a trimmed code longer than one character sets bNewKeyEntered. Either button then saves
''' that code as the "RegKey" setting through clsRegControl and hides the form, leaving its public
''' flags readable by the caller.
''' </summary>
Public Class clsProductKeyForm

    Public bUserRegistryBased As Boolean = True
    Public bNewKeyEntered As Boolean = False
    Public bCanContinue As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub clsProductKeyForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & Application.ProductName
        lblProductName.Text = Application.ProductName
        lblVersion.Text = "v" & clsStringUtils.StringBefore(Application.ProductVersion.ToString(), ".", True, 0)


        lnkLabel.Links(0).LinkData = "http://www.vendor-site.example"

        Me.AcceptButton = btnOK
        ' Escape also runs btnOK_Click, so dismissing the dialog still saves a code already
        ' flagged as new.
        Me.CancelButton = btnOK

    End Sub

    Private Sub lnkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLabel.LinkClicked
        lnkLabel.Links(lnkLabel.Links.IndexOf(e.Link)).Visited = True
        Dim s As String = e.Link.LinkData
        ' VB treats an empty string as equal to Nothing, so empty link data starts nothing.
        If s <> Nothing Then System.Diagnostics.Process.Start(s)
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click

        CloseForm()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        CloseForm()

    End Sub

    Private Sub CloseForm()
        If bNewKeyEntered Then

            Dim regControl As New clsRegControl
            Dim sRegKey As String = txtRegCode.Text.Trim()

            If bUserRegistryBased Then

                regControl.SettingSave("RegKey", sRegKey, clsRegControl.ForceMainKey.HKEY_CURRENT_USER)

            Else

                regControl.SettingSave("RegKey", sRegKey, clsRegControl.ForceMainKey.HKEY_CURRENT_USER)

            End If

        End If

        ' The form is hidden, not disposed, so the caller can still read its fields.
        Me.Hide()

    End Sub

    Private Sub txtRegCode_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRegCode.Validating
        ' One character is not enough: " A " trims to length 1 and leaves the flag False, and
        ' nothing here ever resets it.
        If txtRegCode.Text.Trim.Length > 1 Then

            bNewKeyEntered = True

        End If
    End Sub

    Private Sub txtRegCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRegCode.KeyDown
        Me.AcceptButton = btnRegister
    End Sub

End Class
