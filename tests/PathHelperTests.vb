''' <summary>
''' Checks the helpers' base name, extension and parent folder for Windows paths, including trailing
''' separators and drive roots.
''' </summary>
Public Class PathHelperTests
    <Fact>
    Public Sub GiveTheNameTheExtensionAndTheParentFolder()
        Assert.Equal("b", KratkaCesta("C:\a\b.txt"))
        Assert.Equal("txt", Pripona("C:\a\b.txt"))
        Assert.Equal("C:\a", nadrazenaSlozka("C:\a\b.txt"))
        Assert.Equal("C:\a", nadrazenaSlozka("C:\a\b\"))
        ' A bare drive root is expected to have no parent, so the result is empty.
        Assert.Equal("", nadrazenaSlozka("X:\"))
    End Sub
End Class
