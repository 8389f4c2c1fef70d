''' <summary>
''' Verifies that application startup first shows the Splash form and that shutdown persists a
''' changed setting, by flipping a setting, closing the first open form from a timer, then reloading
''' settings to compare.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsSplashAndSavesSettingsOnShutdown()
        ' Negating the current value guarantees that the check at the end can only pass if
        ' shutdown saved it.
        Dim flipped = Not Global.Dalil6.My.Settings.Updating
        Global.Dalil6.My.Settings.Updating = flipped
        Dim shown As Form = Nothing
        ' Run blocks until the app exits, so this timer ticks on its message loop and closes the
        ' first form.
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    shown = Application.OpenForms(0)
                                    shown.Close()
                                End Sub
        closer.Start()

        Global.Dalil6.My.MyProject.Application.Run(New String() {})

        Assert.IsType(Of Global.Dalil6.Splash)(shown)
        ' Reload reads back the stored values, so the assertion sees what shutdown persisted.
        Global.Dalil6.My.Settings.Reload()
        Assert.Equal(flipped, Global.Dalil6.My.Settings.Updating)
    End Sub

End Class
