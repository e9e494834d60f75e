''' <summary>
''' Checks that running and then exiting the application raises settings saving exactly once.
''' </summary>
Public Class AppTests
    <Fact>
    Public Sub SavesSettingsOnceOnExit()
        Assert.Same(My.Settings, My.Settings)
        Dim saves = 0
        AddHandler My.Settings.SettingsSaving, Sub() saves += 1
        ' Closing the first open form when idle ends Run.
        AddHandler System.Windows.Forms.Application.Idle, Sub() My.Application.OpenForms(0).Close()
        My.Application.Run(New String() {})
        Assert.Equal(1, saves)
    End Sub
End Class
