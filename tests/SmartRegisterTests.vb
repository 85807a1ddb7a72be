' These tests run the registration client against a local test server and against a port with no
' listener. ServerBaseURL is shared state: each test sets it before creating a client and clears
' it in Finally.
Imports SmartRegister

Public Class SmartRegisterTests

    Private Shared Function Client() As clsRegistration2
        Return New clsRegistration2("DraraVik", "TEST_KEY") With {.UserName = "tester@acme.example"}
    End Function

    <Fact>
    Public Sub MachineIdIsTheSameOnTwoCalls()
        ' The ID must be five groups of four uppercase hex digits, and two separate instances must
        ' give the same one.
        Dim id As String = New MachineInfo2().GetMachineId(True)
        Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){4}$", id)
        Assert.Equal(id, New MachineInfo2().GetMachineId(True))
    End Sub

    <Fact>
    Public Sub ServerRefusesSerialTrialAndRegistration()
        Dim listener = RegistrationServer.RegistrationServer.Start("http://localhost:18091/")
        clsRegistration2.ServerBaseURL = "http://localhost:18091/"
        Try
            Dim reg As clsRegistration2 = Client()
            Assert.True(reg.ValidateConnection)
            Assert.Equal(clsRegistration2.RegistrationType.NotRegistered, reg.ActivateSerial("ABCD-1234"))
            Assert.Equal(clsRegistration2.RegistrationType.NotRegistered, reg.CreateTrial)
            Assert.Equal(clsRegistration2.RegistrationType.NotRegistered, reg.CheckIfRegistered)
            ' frmMain turns an expiry date before today into YearExpired and ends.
            Assert.True(reg.GetExpiryDate < Now.Date)
        Finally
            ' Stopping the listener frees the port, and clearing the URL keeps later clients from
            ' pointing here, even after a failed assertion.
            listener.Stop()
            clsRegistration2.ServerBaseURL = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub UnreachableServerGivesCouldNotAccessRegisterServer()
        ' Nothing listens on 18092.
        clsRegistration2.ServerBaseURL = "http://localhost:18092/"
        Try
            Dim reg As clsRegistration2 = Client()
            Assert.False(reg.ValidateConnection)
            Assert.Equal(clsRegistration2.RegistrationType.CouldNotAccessRegisterServer, reg.CheckIfRegistered)
        Finally
            clsRegistration2.ServerBaseURL = Nothing
        End Try
    End Sub

End Class
