''' <summary>
''' Decides whether a product is licensed and how much of its trial is left, and shows the
''' registration dialog built from that. A key is valid when it starts with S or L and the rest is a
''' nonzero multiple of the numeric strKeyBase; for example, with base "7", "S21" gives "Licensed"
''' and "L14" gives " Site License". UsesLeft counts down either days or uses, keeping an encoded
''' value in the registry. UsesLeft skips the countdown when IsRegistered succeeds. ShowRegForm
''' joins both checks to fill the form and decide whether the dialog opens and the program may
''' continue.
''' </summary>
Public Class clsProductKey

    ''' <summary>
    ''' Picks the countdown mode. Days keeps an expiry date; Uses keeps a remaining count.
    ''' </summary>
    Enum UseMethods
        Days = 0
        Uses = 1
    End Enum


    Public UsesMethod As UseMethods = UseMethods.Uses
    ''' <summary>
    ''' -1 turns off expiry, so UsesLeft reports 10001 left.
    ''' </summary>
    Public numUsesMax As Integer = -1
    ''' <summary>
    ''' -1 turns off the warning; otherwise ShowRegForm forces the dialog once the remaining count
    ''' is at or below this value.
    ''' </summary>
    Public numUsesWarn As Integer = -1
    Public bUserRegistryBased As Boolean = True
    ''' <summary>
    ''' An empty value means no license is needed. Any non-numeric text grants a site license named
    ''' by that text. A number is the divisor a registered key must be a multiple of.
    ''' </summary>
    Public strKeyBase As String = ""
    Public imgIcon As Image
    Public icoIcon As Icon
    Public strDescription As String = ""

    ''' <summary>
    ''' Discards the key text and description and keeps only the validity flag from GetProdKey.
    ''' </summary>
    Public Function IsRegistered() As Boolean
        Dim strT As String = ""
        Dim strT2 As String = ""
        Dim bIsValid As Boolean
        GetProdKey(strT, strT2, bIsValid)
        Return bIsValid
    End Function


    ''' <summary>
    ''' Returns everything through ByRef arguments. strKeyinreg stays empty unless the registry is
    ''' read.
    ''' </summary>
    Public Sub GetProdKey(Optional ByRef strKeyinreg As String = "", Optional ByRef strKeyDescription As String = "", Optional ByRef bIsvalid As Boolean = False)


        Dim numRegKey As Long
        Dim numKeyBase As Long

        ' An empty or non-numeric base is valid without reading the registry.
        If strKeyBase = "" Then
            strKeyDescription = "No License Required"
            bIsvalid = True
            Exit Sub
        End If

        If Not IsNumeric(strKeyBase) Then
            strKeyDescription = "Site license for " & strKeyBase
            bIsvalid = True
            Exit Sub

        End If

        Dim rgs As New clsRegControl

        If bUserRegistryBased Then
            strKeyinreg = rgs.SettingLoad("RegKey", "", clsRegControl.ForceMainKey.HKEY_CURRENT_USER)
        Else
            strKeyinreg = rgs.SettingLoad("RegKey", "", clsRegControl.ForceMainKey.HKEY_CURRENT_USER)
        End If

        If strKeyinreg = "" Then
            strKeyDescription = "No key found"
            bIsvalid = False
            Exit Sub
        End If
        ' The stored key is known to be non-empty here, so taking its first character cannot fail.
        Dim strType As String = strKeyinreg.Substring(0, 1).ToUpper
        If strType <> "S" And strType <> "L" Then
            strKeyDescription = "Invalid key"
            bIsvalid = False
            Exit Sub
        End If

        ' A non-numeric tail becomes 0, so "Sabc" and "S0" both fall into the invalid branch
        ' below.
        If IsNumeric(strKeyinreg.Substring(1)) Then
            numRegKey = CLng(strKeyinreg.Substring(1))
        Else
            numRegKey = 0
        End If

        If numRegKey = 0 Then
            strKeyDescription = "Invalid key"
            bIsvalid = False
            Exit Sub
        End If

        numKeyBase = CLng(strKeyBase)

        If numRegKey Mod numKeyBase = 0 Then
            bIsvalid = True
            If strType = "L" Then
                strKeyDescription = " Site License"
            Else
                strKeyDescription = "Licensed"
            End If
        Else
            strKeyDescription = "Invalid key"
            bIsvalid = False
        End If

    End Sub

    ''' <summary>
    ''' Returns days or uses remaining, clamped to -1 once expired, and fills strMessage with
    ''' matching text. The sentinels 10001 (no expiry) and 10000 (registered) keep callers that
    ''' compare against numUsesWarn from treating these cases as low.
    ''' </summary>
    Public Function UsesLeft(Optional ByVal bDecrement As Boolean = False, Optional ByRef strMessage As String = "") As Integer


        Dim strTime As String
        Dim strOrigTime As String
        Dim strT As String
        Dim ForceMainKey As clsRegControl.ForceMainKey
        Dim strSaveValue As String = ""

        If numUsesMax = -1 Then
            UsesLeft = 10001
            strMessage = "no expiration"
            Exit Function
        End If

        If IsRegistered() Then
            UsesLeft = 10000
            strMessage = "registered"
            Exit Function
        End If

        Dim rgs As New clsRegControl

        If bUserRegistryBased Then
            ForceMainKey = clsRegControl.ForceMainKey.HKEY_CURRENT_USER
        Else
            ForceMainKey = clsRegControl.ForceMainKey.HKEY_LOCAL_MACHINE
        End If


        '   If algorithm changes, change regKey
        rgs.strKey = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\TikNighter"
        ' The value name is the product name joined with part of the version as taken by
        ' StringBefore. A different version part therefore reads a separate counter.
        strTime = Application.ProductName & clsStringUtils.StringBefore(Application.ProductVersion, ".", False, 1)
        strTime = clsUtils.Encode(strTime, 22, "iamsuperman")
        strOrigTime = rgs.SettingLoad(strTime, "", ForceMainKey)
        strOrigTime = clsUtils.Decode(strOrigTime, 22, "iamsuperman")


        ' The Days branch computes the days until the stored expiry date. A stored date is never
        ' rewritten, so bDecrement only matters on the first run, when it stores today plus
        ' numUsesMax.
        If UsesMethod = Ralvovex.clsProductKey.UseMethods.Days Then
            If IsDate(strOrigTime) Then
                UsesLeft = DateDiff(DateInterval.Day, Today, CDate(strOrigTime))
            Else
                UsesLeft = numUsesMax
                If bDecrement Then
                    strSaveValue = DateAdd(DateInterval.Day, numUsesMax, Today).ToShortDateString
                End If
            End If
            strT = "day"
        Else
            ' With no stored count, the full numUsesMax is assumed. In Uses mode, each
            ' decrementing call saves one less than the value it returns; with 5 stored it returns
            ' 5 and saves "4".
            If IsNumeric(strOrigTime) Then
                UsesLeft = CInt(strOrigTime)
            Else

                UsesLeft = numUsesMax

            End If
            strT = "use"
            If bDecrement Then
                strSaveValue = CStr(UsesLeft - 1)
            End If
        End If

        ' Values below zero are all reported as -1. Zero still counts as usable, being the last
        ' day or use.
        If UsesLeft < 0 Then
            UsesLeft = -1
            strMessage = "Expired after " & Format(numUsesMax, "#,###") & " " & strT & "s!"
        ElseIf UsesLeft = 0 Then
            strMessage = "This is the last " & strT & " of " & Format(numUsesMax, "#,###") & "!"
        ElseIf UsesLeft = 1 Then
            strMessage = "1 " & strT & " left of " & Format(numUsesMax, "#,###") & "!"
        Else
            strMessage = Format(UsesLeft, "#,###") & " " & strT & "s left"
            strMessage = strMessage & " of " & Format(numUsesMax, "#,###")
        End If

        ' An empty save value means nothing changes, so calls made without bDecrement are
        ' read-only.
        If strSaveValue <> "" Then
            strSaveValue = clsUtils.Encode(strSaveValue, 22, "iamsuperman")
            rgs.SettingSave(strTime, strSaveValue, ForceMainKey)
        End If

    End Function


    ''' <summary>
    ''' Returns True when no dialog is shown. Otherwise it returns the form's bCanContinue, which
    ''' becomes False once the trial has expired.
    ''' </summary>
    Public Function ShowRegForm(Optional bOnlyIfPastWarning As Boolean = False) As Boolean
        Dim bTemp As Boolean = True
        Dim frm As New clsProductKeyForm
        Dim bShowDialog As Boolean = True

        ' With bOnlyIfPastWarning, the dialog opens only if the warning or expiry checks below
        ' turn it back on.
        bShowDialog = Not bOnlyIfPastWarning

        frm.Icon = icoIcon
        frm.picIcon.Image = imgIcon
        frm.bUserRegistryBased = bUserRegistryBased
        frm.lblDescription.Text = strDescription

        If strKeyBase = "" Then
            Call frm.pnlKeyInfo.Hide()
        Else
            Call frm.pnlKeyInfo.Show()
            Dim str1 As String = ""
            Dim str2 As String = ""
            Dim bIsvalid As Boolean
            GetProdKey(str1, str2, bIsvalid)

            If bIsvalid Then
                frm.txtRegCode.Text = str1
                frm.lblKeyInfo.Text = "(" & str2 & ")"
                frm.btnRegister.Enabled = False
                frm.txtRegCode.Enabled = False
            Else
                frm.txtRegCode.Text = str1
                frm.lblKeyInfo.Text = "(not licensed)"


                Dim str3 As String = ""
                Dim nusesleft As Integer = UsesLeft(False, str3)
                frm.lblKeyInfo.Text = frm.lblKeyInfo.Text & vbCrLf & str3

                ' A registered or unlimited product never gets here with a low count, because of
                ' the 10000 and 10001 sentinels.
                If numUsesWarn <> -1 Then
                    If nusesleft <= numUsesWarn Then
                        bShowDialog = True
                        frm.lblKeyInfo.ForeColor = Color.Red
                    End If
                End If

                ' When expired, the dialog is forced and continuing is blocked, so the OK button
                ' reads "Exit".
                If nusesleft < 0 Then
                    bShowDialog = True
                    frm.bCanContinue = False
                    frm.btnOK.Text = "Exit"
                End If
            End If
        End If

        If bShowDialog Then
            ' The dialog reopens while the user enters a key that fails IsRegistered. A valid key
            ' clears the flag so the loop stops.
            Do
                frm.bNewKeyEntered = False
                frm.ShowDialog()
                If frm.bNewKeyEntered Then
                    If IsRegistered() Then
                        MsgBox("Thanks for registering")
                        frm.bNewKeyEntered = False
                    Else
                        MsgBox("Invalid key")
                    End If
                End If
            Loop While frm.bNewKeyEntered
            bTemp = frm.bCanContinue

        End If
        frm = Nothing
        Return bTemp

    End Function

End Class
