Public Class ResultsTests

    ''' <summary>Graph: Dialog2 with the quantity's button (1 Ec, 2 Pr/Ps); returns its message, if any.</summary>
    Shared Function Graph(quantity As Integer) As String
        Run(Sub() Main.Button11.PerformClick())
        Dim dialog As Dialog2 = Run(Function() Application.OpenForms.OfType(Of Dialog2).Single())
        Run(Sub() CType(dialog.Controls("RadioButton" & quantity), RadioButton).Checked = True)
        ' RowCount 1 is the empty table, where OK shows a message box. Answer must click in that
        ' case, since a plain PerformClick inside Run would block on the box.
        If Run(Function() Main.DataGridView2.RowCount) = 1 Then Return Answer(dialog.OK_Button)
        Run(Sub() dialog.OK_Button.PerformClick())
        Return Nothing
    End Function

    Shared Function Points(series As Integer) As Drawing.PointF()
        Return Run(Function() Main.Chart1.Series(series).Points.ToArray())
    End Function

    Shared Function Saved(ParamArray types As Integer()) As String()
        Refresh()
        For Each type As Integer In types
            Record(type, 150, 675, 10, 4, 3, 2)
        Next
        ' A fresh GUID name in the temp folder keeps each run's file apart.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Answer(Main.Button8, file)
        Saved = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
    End Function

    <Fact>
    Sub GraphPlotsTheRecordedRowsEitherWay()
        Refresh()
        Record(1, 150, 675, 10, 4, 3, 2)
        ' Voltage word 200 and coercive field 3 make the second row differ from the first, for
        ' example in E (6250 against 4687.5).
        Record(1, 200, 675, 10, 3, 3, 2)
        Dim rows As Object()() = {Row(0), Row(1)}
        Graph(1)
        ' The Ec graph takes X from column 1 and Y from column 2 of each row, in table order.
        Assert.Equal(rows.Select(Function(r) New Drawing.PointF(r(1), r(2))), Points(0))
        Run(Sub()
                Assert.Equal("Voltage", Main.Chart1.ChartAreas(0).AxisX.Title)
                Assert.Equal("Ec (V/cm)", Main.Chart1.ChartAreas(0).AxisY.Title)
            End Sub)
        Graph(2)
        Assert.Equal(rows.Select(Function(r) New Drawing.PointF(r(1), r(3))), Points(0))
        ' The Pr/Ps graph puts Pr in series 0 and Ps in series 1, both against column 1.
        Assert.Equal(rows.Select(Function(r) New Drawing.PointF(r(1), r(4))), Points(1))
        Assert.Equal("Pr/Ps (µC / cm ^ 2)", Run(Function() Main.Chart1.ChartAreas(0).AxisY.Title))
    End Sub

    <Fact>
    Sub GraphOfAnEmptyTableSaysSo()
        Refresh()
        Assert.Equal("data is not available to plot graph", Graph(1))
    End Sub

    <Fact>
    Sub SaveWritesTheSampleAndTheTableWithABlankModeRow()
        Dim lines As String() = Saved(3, 1)
        ' The header holds the last experiment's diameter, thickness and Z, then a blank line.
        Assert.Equal({"Sample Diameter(cm) : 1.05", "Sample Thickness(cm) : 0.16", "Z=(Vpp/X) : 075", ""}, lines.Take(4))
        Assert.Equal("S.No." & vbTab & "E (V/cm)    " & vbTab & "Ec (V/cm)   " & vbTab & "Pr (µC/cm^2)" & vbTab & "Ps (µC/cm^2)", lines(4))
        ' The no-type row was saved first: Vpp 1500, temperature 25 and two empty cells, so it
        ' ends in two tabs.
        Assert.Equal("1" & vbTab & "1500" & vbTab & "25" & vbTab & vbTab, lines(5))
        ' The voltage row follows, exactly as the grid holds it, joined with tabs.
        Assert.Equal({String.Join(vbTab, Row(1))}, lines.Skip(6))
    End Sub

    <Fact>
    Sub SaveWithNoTypeWritesTheThreeValueRows()
        Dim lines As String() = Saved(3)
        ' After only a no-type run, the four header lines are empty.
        Assert.Equal({"", "", "", ""}, lines.Take(4))
        Assert.Equal("1" & vbTab & "1500" & vbTab & "25" & vbTab & vbTab, lines(5))
    End Sub
End Class
