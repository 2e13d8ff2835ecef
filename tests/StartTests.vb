''' <summary>
''' Runs the application with no arguments, closes the first open form once the message loop goes
''' idle, and expects exactly one settings save.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub SavesTheSettingsOnceWhenTheMainWindowCloses()
        Dim saves As Integer
        AddHandler Global.My.Settings.SettingsSaving, Sub() saves += 1
        Dim again = Global.My.Settings
        AddHandler Application.Idle, Sub() If Application.OpenForms.Count > 0 Then Application.OpenForms(0).Close()
        Global.My.MyProject.Application.Run(New String() {})
        Assert.Equal(1, saves)
    End Sub
End Class
