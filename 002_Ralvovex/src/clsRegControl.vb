Imports Microsoft.Win32

''' <summary>
''' Class to save/load settings in the registry
''' </summary>
Public Class clsRegControl
    Public strKey As String
    Public udForceMainKey As ForceMainKey

#Region "Subs and Functions"

    Sub New()
        ' Set the registry key location to the same as application settings
        strKey = clsStringUtils.StringBefore(Application.UserAppDataRegistry.ToString, "\", True, 1)
        ' Force key to current user by default
        udForceMainKey = ForceMainKey.None
    End Sub

    ''' <summary>
    ''' None means no override, so the hive named in strKey is used.
    ''' </summary>
    Enum ForceMainKey
        None
        HKEY_CURRENT_USER
        HKEY_LOCAL_MACHINE
    End Enum

    ''' <summary>
    ''' Saves the specified control to the registry
    ''' </summary>
    Public Sub SaveControl(ByVal ctlThis As Control)
        SettingSaveLoad(ctlThis, False, True)
    End Sub

    ''' <summary>
    ''' Loads the specified control from the registry
    ''' </summary>
    Public Sub LoadControl(ByVal ctlThis As Control, Optional ByVal strDefault As String = "")
        SettingSaveLoad(ctlThis, False, False, strDefault)
    End Sub

    ''' <summary>
    ''' Saves any child controls on the specified control to the registry
    ''' </summary>
    Public Sub SaveContainedControls(ByVal ctlThis As Control)
        SettingSaveLoad(ctlThis, True, True)
    End Sub

    ''' <summary>
    ''' Loads any child controls on the specified control from the registry
    ''' </summary>
    Public Sub LoadContainedControls(ByVal ctlThis As Control, Optional ByVal strDefault As String = "")
        SettingSaveLoad(ctlThis, True, False, strDefault)
    End Sub

    ''' <summary>
    ''' Saves a specified setting pair
    ''' </summary>
    ''' <param name="strSetting">The name of the value to save</param>
    ''' <param name="strContents">The contents to save to the value</param>
    ''' <param name="udtForceMainKey">Forces the setting to the specified main key</param>
    Public Sub SettingSave(ByVal strSetting As String, ByVal strContents As String, Optional ByVal udtForceMainKey As ForceMainKey = ForceMainKey.None)
        Dim objThisKey As RegistryKey

        ' None here means "use this instance's setting", so a per-call override always wins
        ' over udForceMainKey.
        If udtForceMainKey = ForceMainKey.None Then udtForceMainKey = udForceMainKey

        ' Passing True creates the key when it is missing, so a save does not fail on first
        ' use.
        objThisKey = GetKey("", True, udtForceMainKey)

        If Not objThisKey Is Nothing Then
            objThisKey.SetValue(strSetting, strContents)
            objThisKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the specified setting pair
    ''' </summary>
    ''' <param name="strSetting">The name of the value to load</param>
    ''' <param name="strDefault">The contents to return if the value is not found</param>
    ''' <param name="udtForceMainKey">Forces the setting to the specified main key</param>
    ''' <returns>The contents of the value, or the default if not found</returns>
    Public Function SettingLoad(ByVal strSetting As String, Optional ByVal strDefault As String = "", Optional ByVal udtForceMainKey As ForceMainKey = ForceMainKey.None) As String
        Dim objThisKey As RegistryKey

        If udtForceMainKey = ForceMainKey.None Then udtForceMainKey = udForceMainKey

        objThisKey = GetKey("", False, udtForceMainKey)

        ' A missing key on load yields the default rather than creating anything.
        If objThisKey Is Nothing Then
            SettingLoad = strDefault
        Else
            ' GetValue returns strDefault when the value name is absent. CStr converts
            ' non-string registry data.
            SettingLoad = CStr(objThisKey.GetValue(strSetting, strDefault))
            objThisKey.Close()
        End If
    End Function

    ''' <summary>
    ''' Local Sub for recursively saving and loading the specified control and any child controls to and from the registry
    ''' </summary>
    ''' <param name="ctlThis">The control with which to begin the save/load</param>
    ''' <param name="bContained">Whether to save/load contained controls within this control</param>
    ''' <param name="bSave">True for a Save, False for a Load</param>
    ''' <param name="strDefault">The setting to return if not found in registry</param>
    Private Sub SettingSaveLoad(ByVal ctlThis As Control, ByVal bContained As Boolean, ByVal bSave As Boolean, Optional ByVal strDefault As String = "")
        Dim strValue As String
        Dim bReturnDefault As Boolean

        Dim strControl As String
        Dim strSetting As String
        Dim bCanSetting As Boolean
        Dim objThisKey As RegistryKey

        If bContained Then
            If ctlThis.Controls.Count > 0 Then
                For Each ctlCheck As Control In ctlThis.Controls
                    ' A control with children is only walked into and never stored itself, so
                    ' a container's own value is not saved here.
                    If ctlCheck.Controls.Count > 0 Then
                        SettingSaveLoad(ctlCheck, True, bSave, strDefault)
                    Else
                        SettingSaveLoad(ctlCheck, False, bSave, strDefault)
                    End If
                Next
            End If
        Else
            ' Passing Nothing as the default means "change the control only if a stored value
            ' exists". The public wrappers pass "" unless Nothing is given explicitly.
            If strDefault Is Nothing Then
                strDefault = ""
                bReturnDefault = True
            Else
                bReturnDefault = False
            End If

            strValue = ""
            bCanSetting = True
            strControl = ctlThis.GetType().ToString
            ' The button strip inside a NumericUpDown is reached as a child when walking
            ' contained controls, so it is swapped for its parent and the value is stored
            ' under the NumericUpDown's own name. The inner edit child has no case below and
            ' is skipped.
            If strControl = "System.Windows.Forms.UpDownBase+UpDownButtons" Then
                ctlThis = ctlThis.Parent
                strControl = ctlThis.GetType.ToString
            End If
            strSetting = ctlThis.Name

            ' The window itself is handled by the Form case whatever its derived type name is,
            ' since the type of a designed form is not "System.Windows.Forms.Form".
            If ctlThis Is ctlThis.TopLevelControl Then
                strControl = "System.Windows.Forms.Form"
            End If
            Select Case strControl
                Case "System.Windows.Forms.ComboBox"
                    strValue = ctlThis.Text
                Case "System.Windows.Forms.TextBox"
                    strValue = ctlThis.Text
                Case "System.Windows.Forms.NumericUpDown"
                    strValue = ctlThis.Text
                Case "System.Windows.Forms.CheckBox"
                    ' A CheckBox is saved as its CheckState number, so a "true"/"false" or
                    ' empty default is turned into "1"/"0" to match that format.
                    If String.Compare(strDefault, "true", True) = 0 Then
                        strDefault = CStr(1)
                    ElseIf String.Compare(strDefault, "false", True) = 0 Or strDefault = "" Then
                        strDefault = CStr(0)
                    End If
                    strValue = CStr(DirectCast(ctlThis, CheckBox).CheckState)
                Case "System.Windows.Forms.RadioButton"
                    ' A RadioButton is saved as "True"/"False", but the default is mapped to
                    ' "1"/"0". CBool accepts both forms when loading.
                    If String.Compare(strDefault, "true", True) = 0 Then
                        strDefault = CStr(1)
                    ElseIf String.Compare(strDefault, "false", True) = 0 Or strDefault = "" Then
                        strDefault = CStr(0)
                    End If
                    strValue = CStr(DirectCast(ctlThis, RadioButton).Checked)
                Case "System.Windows.Forms.Form"
                    If strDefault = "" Then strDefault = ""

                    Dim frmThis As Form = DirectCast(ctlThis, Form)
                    ' The stored format is "state|width|height" in Normal state, e.g.
                    ' "0|800|600". Maximized or minimized stores the state alone, e.g. "2", so
                    ' the maximized size never replaces the normal size.
                    strValue = CStr(frmThis.WindowState)
                    If frmThis.WindowState = FormWindowState.Normal Then
                        strValue &= "|" & CStr(frmThis.Size.Width)
                        strValue &= "|" & CStr(frmThis.Size.Height)
                    End If
                Case "System.Windows.Forms.DateTimePicker"
                    ' The stored format is "Checked|Value". A missing default becomes checked
                    ' with the current date and time.
                    If strDefault = "" Then strDefault = "True|" & CStr(Now)

                    Dim dtThis As DateTimePicker = DirectCast(ctlThis, DateTimePicker)
                    strValue = CStr(dtThis.Checked)
                    strValue &= "|" & CStr(dtThis.Value)
                Case Else
                    bCanSetting = False
            End Select

            ' Control types without a case above are neither saved nor loaded.
            If Not bCanSetting Then Exit Sub

            If bSave Then
                ' Values live under Forms\<top-level form name>, one value per control name.
                ' Two controls with the same Name on one form share a value.
                objThisKey = GetKey("Forms\" & ctlThis.TopLevelControl.Name, True, udForceMainKey)
                If Not objThisKey Is Nothing Then
                    objThisKey.SetValue(strSetting, strValue)
                    objThisKey.Close()
                End If
            Else
                objThisKey = GetKey("Forms\" & ctlThis.TopLevelControl.Name, False, udForceMainKey)
                If objThisKey Is Nothing Then
                    strValue = strDefault
                Else
                    bReturnDefault = False
                    ' From here on a found key counts as a stored value, even when the named
                    ' value is absent and strDefault is used.
                    strValue = CStr(objThisKey.GetValue(strSetting, strDefault))
                    objThisKey.Close()
                End If

                ' Only reached as True when Nothing was passed and the key was missing, so the
                ' control is left as it is.
                If bReturnDefault Then Exit Sub

                ' Any conversion failure from a malformed stored value ends this restore
                ' silently. Steps already applied stay in place.
                Try
                    Select Case strControl
                        Case "System.Windows.Forms.ComboBox"
                            ctlThis.Text = strValue
                        Case "System.Windows.Forms.TextBox"
                            ctlThis.Text = strValue
                        Case "System.Windows.Forms.NumericUpDown"
                            ctlThis.Text = strValue
                        Case "System.Windows.Forms.CheckBox"
                            DirectCast(ctlThis, CheckBox).CheckState = CType(CInt(strValue), CheckState)
                        Case "System.Windows.Forms.RadioButton"
                            DirectCast(ctlThis, RadioButton).Checked = CBool(strValue)
                        Case "System.Windows.Forms.DateTimePicker"
                            Dim dtThis As DateTimePicker = DirectCast(ctlThis, DateTimePicker)
                            Dim strParts() As String
                            strParts = Split(strValue, "|")
                            ' A value with no separator is read as a bare date and is applied
                            ' only if it parses.
                            If strParts.Length = 1 Then
                                If IsDate(strParts(0)) Then
                                    dtThis.Value = CDate(strParts(0))
                                End If
                            Else
                                ' Value is set before Checked.
                                dtThis.Value = CDate(strParts(1))
                                dtThis.Checked = CBool(strParts(0))
                            End If
                        Case "System.Windows.Forms.Form"
                            Dim frmThis As Form = DirectCast(ctlThis, Form)
                            Dim strParts() As String
                            strParts = Split(strValue, "|")
                            If IsNumeric(strParts(0)) Then
                                Dim winState As FormWindowState
                                winState = CType(CInt(strParts(0)), FormWindowState)
                                ' A saved minimized state is not restored, so the window never
                                ' reopens minimized.
                                If Not winState = FormWindowState.Minimized Then
                                    frmThis.WindowState = winState
                                End If
                            End If
                            ' Size is only restored when three parts were stored, which the
                            ' save side does only in Normal state.
                            If strParts.GetLength(0) = 3 Then
                                Dim frmSize As New Size()
                                frmSize.Width = CInt(strParts(1))
                                frmSize.Height = CInt(strParts(2))
                                frmThis.Size = frmSize
                            End If
                    End Select
                Catch ex As Exception

                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Retrieves and optionally creates the specified Registry key
    ''' </summary>
    ''' <param name="strSubKey">Additional file path to locate</param>
    ''' <param name="bCreate">Whether to create the key if it doesn't already exist</param>
    ''' <returns>A registry object representing the requested key, or Nothing</returns>
    Private Function GetKey(Optional ByVal strSubKey As String = "", Optional ByVal bCreate As Boolean = False, Optional ByVal udtForceMainKey As ForceMainKey = ForceMainKey.None) As RegistryKey
        Dim MainKey As String
        Dim objKey As RegistryKey
        Dim strKeyPath As String

        ' The first path segment names the hive. An unrecognised name, or an override, falls
        ' through to the cases below, with CurrentUser as the fallback.
        MainKey = Split(strKey, "\")(0)
        If udtForceMainKey = ForceMainKey.HKEY_CURRENT_USER Then
            MainKey = "HKEY_CURRENT_USER"
        ElseIf udtForceMainKey = ForceMainKey.HKEY_LOCAL_MACHINE Then
            MainKey = "HKEY_LOCAL_MACHINE"
        End If

        Select Case MainKey
            Case "HKEY_LOCAL_MACHINE"
                objKey = Registry.LocalMachine
            Case "HKEY_USERS"
                objKey = Registry.Users
            Case "HKEY_CURRENT_CONFIG"
                objKey = Registry.CurrentConfig
            Case "HKEY_CLASSES_ROOT"
                objKey = Registry.ClassesRoot
            Case Else
                objKey = Registry.CurrentUser
        End Select

        ' The rest of the path after the hive name is the subkey. For example,
        ' "HKEY_CURRENT_USER\Software\App" becomes "Software\App".
        strKeyPath = strKey.Remove(0, strKey.IndexOf("\") + 1)
        If strSubKey.Length > 0 Then
            If strSubKey.Substring(1, 1) = "\" Then
                strKeyPath &= strSubKey
            Else
                strKeyPath &= "\" & strSubKey
            End If
        End If

        strKeyPath = Replace(strKeyPath, "\", "\\")

        ' The key is opened writable only when bCreate is set. A missing key then returns
        ' Nothing for loads, and callers fall back to their defaults.
        GetKey = objKey.OpenSubKey(strKeyPath, bCreate)
        If GetKey Is Nothing And bCreate Then
            GetKey = objKey.CreateSubKey(strKeyPath)
        End If

    End Function

#End Region

End Class
