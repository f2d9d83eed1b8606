Public Class StartTests

    <Fact>
    Public Sub The_ring_list_and_strengths_come_from_the_data_files()
        Init()
        Assert.Equal("100N", sKatasiki(1))
        Assert.Equal("750S", sKatasiki(32))
        Assert.True(mD.F_DefF(Get_DNS("150N")) > 0)
    End Sub

End Class
