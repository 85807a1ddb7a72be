Imports SmartRegister

Public Class SmartRegisterTests

    <Fact>
    Public Sub MachineIdIsTheSameOnTwoCalls()
        Dim id As String = New MachineInfo2().GetMachineId(True)
        Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){4}$", id)
        Assert.Equal(id, New MachineInfo2().GetMachineId(True))
    End Sub

End Class
