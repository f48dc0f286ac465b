Public Class Smoke
    <Test> Public Sub Runs()
        Assert.AreEqual(2, 1 + 1)
    End Sub
End Class
