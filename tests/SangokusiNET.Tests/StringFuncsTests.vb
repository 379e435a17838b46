''' <summary>The marker functions of StringFuncs.</summary>
Public Class StringFuncsTests

    <Fact>
    Public Sub MarkerSearchesReadTheRightPair()
        ' First opening mark to last closing mark.
        Assert.Equal("b]c[d", StrGetFindFirstToLast("a[b]c[d]e", "[", "]"))
        ' Index 2 skips the empty first pair.
        Assert.Equal("bc", StrGetFind("[][bc][d]", "[", "]", 2))
    End Sub
End Class
