Public Class BuchlisteTests

    <Fact>
    Public Sub PlugInZeigtDieNichtGeloeschtenBuecher()
        Using host As New TestHost()
            Dim expected = host.ds.RunQuery("select InvNr from T_BU_INVENTAR where del is null or del=0").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).OrderBy(Function(s) s)
            Dim shown = host.Main.dgInv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("InvNr").ToString).OrderBy(Function(s) s)
            Assert.NotEmpty(expected)
            Assert.Equal(expected, shown)
        End Using
    End Sub

End Class
