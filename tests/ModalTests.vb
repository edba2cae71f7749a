Public Class SmokeTests
    <Fact>
    Public Sub MsgBoxIsClosedAndRead()
        Modal.Run(Sub() MsgBox("hello", MsgBoxStyle.Critical, "T"))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("hello"))
    End Sub
End Class
