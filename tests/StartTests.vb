''' <summary>
''' Starts the program from a fresh data folder and checks that the main form shows, its grid has
''' one row, the settings flags load, and the first-use prompt appears.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Start_ReadsItsDataFiles_AndShowsAnEmptyGrid()
        Using u As New Ui()
            Dim m = Ui.Start(u)
            Assert.True(m.Visible)
            Assert.Equal(1, m.DataGridView1.RowCount)
            Assert.Equal(14, ED_ks_cc)
            Assert.True(US_Ksf And US_Envf)
            Assert.Equal(2, ED_envmdc)
            Assert.False(UserFlg)
            ' Until settings are registered once, the start asks for them.
            Assert.StartsWith("利用を始める前に", u.Last)
        End Using
        Ui.Stop_()
    End Sub
End Class
