Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("(default)")>  _
        Public Property strProfile() As String
            Get
                Return CType(Me("strProfile"),String)
            End Get
            Set
                Me("strProfile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bSettingsUpgraded() As Boolean
            Get
                Return CType(Me("bSettingsUpgraded"),Boolean)
            End Get
            Set
                Me("bSettingsUpgraded") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="&Global.Microsoft.VisualBasic.ChrW(34)&"http://www.w"& _ 
            "3.org/2001/XMLSchema-instance"&Global.Microsoft.VisualBasic.ChrW(34)&" xmlns:xsd="&Global.Microsoft.VisualBasic.ChrW(34)&"http://www.w3.org/2001/XMLSchema"&Global.Microsoft.VisualBasic.ChrW(34)&" />")>  _
        Public Property strsStores() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("strsStores"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("strsStores") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strOperation() As String
            Get
                Return CType(Me("strOperation"),String)
            End Get
            Set
                Me("strOperation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSplitScale() As String
            Get
                Return CType(Me("strSplitScale"),String)
            End Get
            Set
                Me("strSplitScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property intSplitVal() As Decimal
            Get
                Return CType(Me("intSplitVal"),Decimal)
            End Get
            Set
                Me("intSplitVal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bRetainFolderStructure() As Boolean
            Get
                Return CType(Me("bRetainFolderStructure"),Boolean)
            End Get
            Set
                Me("bRetainFolderStructure") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bDatesFilter() As Boolean
            Get
                Return CType(Me("bDatesFilter"),Boolean)
            End Get
            Set
                Me("bDatesFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bAddressesOr() As Boolean
            Get
                Return CType(Me("bAddressesOr"),Boolean)
            End Get
            Set
                Me("bAddressesOr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strAddrSent() As String
            Get
                Return CType(Me("strAddrSent"),String)
            End Get
            Set
                Me("strAddrSent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strAddrRcvd() As String
            Get
                Return CType(Me("strAddrRcvd"),String)
            End Get
            Set
                Me("strAddrRcvd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strWordsSubject() As String
            Get
                Return CType(Me("strWordsSubject"),String)
            End Get
            Set
                Me("strWordsSubject") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strWordsBody() As String
            Get
                Return CType(Me("strWordsBody"),String)
            End Get
            Set
                Me("strWordsBody") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strLogging() As String
            Get
                Return CType(Me("strLogging"),String)
            End Get
            Set
                Me("strLogging") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bSplitPSTs() As Boolean
            Get
                Return CType(Me("bSplitPSTs"),Boolean)
            End Get
            Set
                Me("bSplitPSTs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strDateScale() As String
            Get
                Return CType(Me("strDateScale"),String)
            End Get
            Set
                Me("strDateScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bSplitByDate() As Boolean
            Get
                Return CType(Me("bSplitByDate"),Boolean)
            End Get
            Set
                Me("bSplitByDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strFolderTarget() As String
            Get
                Return CType(Me("strFolderTarget"),String)
            End Get
            Set
                Me("strFolderTarget") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Archive")>  _
        Public Property strTargetBaseName() As String
            Get
                Return CType(Me("strTargetBaseName"),String)
            End Get
            Set
                Me("strTargetBaseName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bDateTypeModified() As Boolean
            Get
                Return CType(Me("bDateTypeModified"),Boolean)
            End Get
            Set
                Me("bDateTypeModified") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bIncludeDeleted() As Boolean
            Get
                Return CType(Me("bIncludeDeleted"),Boolean)
            End Get
            Set
                Me("bIncludeDeleted") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bStatsAddresses() As Boolean
            Get
                Return CType(Me("bStatsAddresses"),Boolean)
            End Get
            Set
                Me("bStatsAddresses") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bStatsDays() As Boolean
            Get
                Return CType(Me("bStatsDays"),Boolean)
            End Get
            Set
                Me("bStatsDays") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1/20/2003-5/20/2003")>  _
        Public Property strDateFilters() As String
            Get
                Return CType(Me("strDateFilters"),String)
            End Get
            Set
                Me("strDateFilters") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bMergeAsk() As Boolean
            Get
                Return CType(Me("bMergeAsk"),Boolean)
            End Get
            Set
                Me("bMergeAsk") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bTextOr() As Boolean
            Get
                Return CType(Me("bTextOr"),Boolean)
            End Get
            Set
                Me("bTextOr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property intDateMonths() As Decimal
            Get
                Return CType(Me("intDateMonths"),Decimal)
            End Get
            Set
                Me("intDateMonths") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1/20/2003")>  _
        Public Property strDatePrior() As String
            Get
                Return CType(Me("strDatePrior"),String)
            End Get
            Set
                Me("strDatePrior") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bDateRngMnths() As Boolean
            Get
                Return CType(Me("bDateRngMnths"),Boolean)
            End Get
            Set
                Me("bDateRngMnths") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bDateRngPrior() As Boolean
            Get
                Return CType(Me("bDateRngPrior"),Boolean)
            End Get
            Set
                Me("bDateRngPrior") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intDateRng123() As Integer
            Get
                Return CType(Me("intDateRng123"),Integer)
            End Get
            Set
                Me("intDateRng123") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Ralvovex.My.MySettings
            Get
                Return Global.Ralvovex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
