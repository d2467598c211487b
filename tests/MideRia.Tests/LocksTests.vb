' The Client Locks tab (Preferences.HowHeard) and the rule that merges the lock code with the
' server lock on Apply.
Public Class LocksTests
    <Fact>
    Public Sub LocksRoundTripThroughHowHeardAndKeepServerLocks()
        Install.Fresh()
        ' The stand-in catalog's HowHeard is "1010..."; the server lock has "2" at positions 5 and 10.
        Dim server = "0000200002000000000000000000"
        Dim f = Install.OpenMain(False, server)
        Assert.True(f.CheckBox1.Checked And f.CheckBox3.Checked And Not f.CheckBox2.Checked)
        Assert.False(f.CheckBox5.Enabled Or f.CheckBox10.Enabled)
        Ui.Run(Sub() f.CheckBox2.Checked = True)
        ApplyTests.Apply(f, "Yes", "OK", "No")
        Assert.Equal({"111020000200000000000000000"}, Install.Catalog("SELECT HowHeard FROM Preferences"))
        Ui.Run(Sub() f.Close())
        f = Install.OpenMain(False, server)
        Assert.True(f.CheckBox1.Checked And f.CheckBox2.Checked And f.CheckBox3.Checked)
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub GlockCodeMergesServerLockWithoutClearingLocalLocks()
        Install.Fresh()
        ' Server "2" over a local "1" (position 1) keeps the 1, over a local "0" (position 2) gives 2;
        ' glock also puts a 2 at position 24.
        Dim f = Install.OpenMain(True, "2200000000000000000000000000")
        ApplyTests.Apply(f, "Yes", "OK", "No")
        Assert.Equal({"121000000000000000000002000"}, Install.Catalog("SELECT HowHeard FROM Preferences"))
        Ui.Run(Sub() f.Close())
    End Sub
End Class
