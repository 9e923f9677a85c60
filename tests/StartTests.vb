Public Class StartTests
    <Fact>
    Sub Start_ShowsEmptyGrid_AndCutLengthOver12000IsRefused()
        Using u As New Ui()
            Dim m = Ui.Start(u)
            Assert.True(m.Visible)
            Assert.Equal(1, m.DataGridView1.RowCount)
            Assert.False(DT_Chk1(13000, "Csiz"))
            Assert.Contains("12", u.Last)
        End Using
        Ui.Stop_()
    End Sub
End Class
