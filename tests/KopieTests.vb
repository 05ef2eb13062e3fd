Public Class KopieTests
    <Fact>
    Public Sub KopierenLegtKopienAn()
        Using host As New TestHost()
            Dim vorher = CInt(host.ds.GetValue("select count(*) from T_BU_INVENTAR"))
            host.Main.dgInv.Rows(0).Selected = True
            host.WhenShown(Of FCopyBook)(Sub(f)
                                             f.Controls.OfType(Of NumericUpDown).First.Value = 2
                                             f.Controls.OfType(Of Button).First(Function(b) b.Text = "Kopieren").PerformClick()
                                         End Sub)
            host.Main.KopierenToolStripMenuItem.PerformClick()
            Assert.Equal(vorher + 2, CInt(host.ds.GetValue("select count(*) from T_BU_INVENTAR")))
        End Using
    End Sub
End Class
