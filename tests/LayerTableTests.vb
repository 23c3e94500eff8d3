<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LayerTableTests
    <Fact>
    Public Sub OpenDrawsTheHostsLayersWithTheirPaletteColours()
        Dim host As New TestHost
        Dim frmTable As LayerTable = OpenTable(host)
        Assert.Equal("255", frmTable.dgLayersTable.Rows(254).Cells(0).Value)
        For intRow As Integer = 0 To 254
            Dim dgcCell As DataGridViewCell = frmTable.dgLayersTable.Rows(intRow).Cells(7)
            Assert.Equal(host.Palette((intRow + 1) Mod 16).ToArgb, dgcCell.Style.BackColor.ToArgb)
        Next
        Assert.Equal("SIG", frmTable.dgLayersTable.Rows(4).Cells(3).Value)
        frmTable.Close()
    End Sub
End Class
