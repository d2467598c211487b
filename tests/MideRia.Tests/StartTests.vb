''' <summary>
''' Starts the program through mainModule.main with the arguments a command line would give. With
''' "glock" and a lock string, it opens frmUtility showing only the Basic Settings tab and sets the
''' shared paramlock, which the test resets. With no arguments, it reports a failure to load.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub GlockOpensMainWindowWithOnlyBasicTab()
        Install.Fresh()
        Dim tabs As New List(Of String)
        Ui.OnDialog = Sub(fm)
                          Dim f = CType(fm, MideRia.frmUtility)
                          tabs.AddRange(f.Tab1.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
                          f.Close()
                      End Sub
        Ui.Run(Sub() MideRia.mainModule.main({"glock", "0000000000000000000000000000"}))
        Assert.Equal(New String() {}, Ui.Messages)
        Assert.Equal({"Basic Settings"}, tabs)
        Assert.True(MideRia.mainModule.paramlock)
        MideRia.mainModule.paramlock = False
    End Sub

    <Fact>
    Public Sub NoArgumentShowsFailureToLoad()
        Ui.Run(Sub() MideRia.mainModule.main(New String() {}))
        Assert.Equal({"Error|Failure to load. Quitting.."}, Ui.Messages)
    End Sub
End Class
