Imports Xunit
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>The program's own start against the loaded database: setup, user and the menu.</summary>
    Public Class StartTests
        <Fact>
        Public Sub StartConnectsAndMainWindowBuildsItsMenuFromPronew()
            ' Connect opens myCon and loads the setup and the current user. This is checked as the
            ' database folder, kSetup11 of WKSREC(2) and the user's insert right.
            lanraLio.AppStart.Connect()
            Assert.Equal(ConnectionState.Open, myCon.State)
            Assert.Equal("cs2002", WSREC.DBDir)
            Assert.Equal("Y", WKSREC(2).kSetup11)
            Assert.Equal("1", lanraLio.modTong.CurrentUserRecord.aInsert)

            ' Shown and given DoEvents, the window fills its unit combo with two entries and each
            ' of its three menu panels with items. Using disposes it even if a check fails.
            Using main As New lanraLio.frmStatMain()
                main.Show()
                Application.DoEvents()
                Assert.Equal(2, main.com_saup.Items.Count)
                Assert.True(main.iPnl_sChungGu.Items.Count > 0)
                Assert.True(main.JinryoItemPanel.Items.Count > 0)
                Assert.True(main.iPnl_sSunap.Items.Count > 0)
                main.Close()
            End Using
        End Sub
    End Class
End Namespace
