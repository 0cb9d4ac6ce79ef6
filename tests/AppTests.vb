''' <summary>
''' Subscribes to the SettingsSaving event and to Application.Idle before the blocking Run call,
''' closes the first open form once idle, then asserts a settings save was raised.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub ClosingTheMainWindowSavesTheSettings()
        Dim saved As Boolean
        AddHandler My.Settings.SettingsSaving, Sub() saved = True
        AddHandler Application.Idle, Sub() Application.OpenForms(0).Close()
        My.MyProject.Application.Run(New String() {})
        Assert.True(saved)
    End Sub
End Class
