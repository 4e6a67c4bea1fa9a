Imports WorkingTime.My

Public Class ProjectManagerTests

    <Fact>
    Public Sub Start_ListsEveryProjectWithItsTotals()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", "Default" & vbLf & "3600" & vbLf & "125" & vbLf, "Beta", "<noGroup>" & vbLf)
                Assert.Equal(2, Grid.Rows.Count)
                With RowOf("Alpha")
                    Assert.Equal(False, .Cells(0).Value)
                    Assert.Equal("Default", .Cells(1).Value)
                    Assert.Equal(2, .Cells(2).Value)
                    Assert.Equal(ColourOf(Resources.img_stopBg), ColourOf(.Cells(3).Value))
                    Assert.Equal("00:02:05", .Cells(5).Value)
                    Assert.Equal("01:02:05", .Cells(6).Value)
                    Assert.Equal(File.GetLastWriteTime(folder & "Alpha.proj"), .Cells(7).Value)
                End With
                With RowOf("Beta")
                    Assert.Equal("", .Cells(1).Value)
                    Assert.Equal(0, .Cells(2).Value)
                    Assert.Equal(Resources.sNewProjectForZeroTime, .Cells(6).Value)
                End With
            End Sub)
    End Sub

End Class
