Public Class XdataTests

    Public Sub New()
        TestHost.Reset()
    End Sub

    <Fact>
    Public Sub TableBecomesLispValues()
        Dim points As New List(Of Point3d) From {New Point3d(1, 2, 3), New Point3d(4, 5, 6)}
        Dim values = Xdata_Functions.ResultBufferFromTable(New Object() {points, Nothing, 7, 2.5, True}).AsArray()
        Assert.Equal(New Short() {5016, 5009, 5009, 5017, 5019, 5010, 5001, 5021}, values.Select(Function(v) v.TypeCode))
        Assert.Equal(New Point3d(4, 5, 6), values(2).Value)
        Assert.Equal(7, values(5).Value)
        Assert.Equal(2.5, values(6).Value)
    End Sub

End Class
