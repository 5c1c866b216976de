''' <summary>
''' Runs the application's real entry point, closes its first open form once idle, and asserts the
''' settings-saving event fired.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub ClosingTheMainWindowSavesMySettings()
        Dim saved = False
        AddHandler Global.My.Settings.SettingsSaving, Sub() saved = True
        ' Idle fires only after the message loop is running, when a form exists to close.
        AddHandler Application.Idle, Sub()
                                         If Application.OpenForms.Count > 0 Then Application.OpenForms(0).Close()
                                     End Sub
        Global.My.MyApplication.Main(New String() {})
        Assert.True(saved)
    End Sub
End Class
