' The library as a caller uses it: the log window, a setting saved and loaded, the trial state and
' a timed message. Close the log window to end.
Module Program
    Sub Main()
        Application.EnableVisualStyles()

        Dim log As New frmLog()
        log.Show()
        log.LogInit()
        log.LogAppend("Library example", True, True)

        Dim reg As New clsRegControl()
        reg.SettingSave("ExampleSetting", "saved at " & Now.ToString("HH:mm:ss"))
        log.LogAppend("Setting loaded back: " & reg.SettingLoad("ExampleSetting"))

        Dim key As New clsProductKey() With {.strKeyBase = "104729", .numUsesMax = 5}
        Dim strTrial As String = ""
        key.UsesLeft(True, strTrial)
        log.LogAppend("Registered: " & key.IsRegistered() & "; trial: " & strTrial)

        Dim msg As New frmTimedMessage()
        msg.SetInfo("This message answers itself in 3 seconds.")
        msg.DefaultButton(frmTimedMessage.enumButton.OK)
        msg.TimerStart(3)
        msg.ShowDialog()
        log.LogAppend("Timed message answered: " & If(msg.bResult, "OK", "Cancel"))

        log.LogEnd()
        Application.Run(log)
    End Sub
End Module
