Imports DraraVik

' Runs clsSage50 on a copy of the Sage stand-in's sample data folder.
Public Class SageTests

    Private Shared Function Connected() As clsSage50
        Dim strData As String = IO.Path.Combine(IO.Path.GetTempPath, "sage-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strData)
        For Each strFile In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Sage50", "SampleData"))
            IO.File.Copy(strFile, IO.Path.Combine(strData, IO.Path.GetFileName(strFile)))
        Next
        ' Where clsSage50 looks for the version 26 engine file; Environment.SystemDirectory is empty under Mono.
        IO.File.WriteAllText(Environment.SystemDirectory & "\sg50SdoEngine260.dll", "")
        Settings = New clsSettings With {.SageDataPath = strData, .SageUsername = "MANAGER", .SagePassword = ""}
        Dim sage As New clsSage50
        Assert.Equal(26, sage.FindSageVersion(strData))
        Assert.True(sage.Connect(False, True))
        Return sage
    End Function

    <Fact>
    Public Sub ConnectsAndListsCustomersAndSuppliers()
        Dim sage As clsSage50 = Connected()
        Dim customers As DataTable = sage.ReturnSageAccounts2()
        Assert.Equal({"ACME01", "BETA01"}, customers.Rows.Cast(Of DataRow).Select(Function(r) r("AccountCode").ToString))
        Assert.Equal("Parts Wholesale Ltd", sage.ReturnSageAccounts2(True).Rows(0)("Name"))
        sage.Disconnect()
    End Sub

    <Fact>
    Public Sub SuggestedAccountCodeSkipsCodesInUse()
        Dim sage As clsSage50 = Connected()
        Assert.Equal("ACME011", sage.SuggestNewAccountCode("Acme01 Trading"))
        Assert.Equal("ACME01", sage.SuggestNewAccountCode("Acme01 Trading", True))
        sage.Disconnect()
    End Sub

End Class
