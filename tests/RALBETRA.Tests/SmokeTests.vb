Public Class SmokeTests
    <Fact>
    Public Sub MsgBoxIsClosedAndRead()
        Using boxes As New MsgBoxes
            MsgBox("hello")
            Assert.Equal("hello", boxes.All)
        End Using
    End Sub
End Class
