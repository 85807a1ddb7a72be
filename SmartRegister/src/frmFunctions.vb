''' <summary>
''' Registration functions window: shows the user and machine that reg works for, and runs each
''' clsRegistration2 call against the registration server, showing its answer.
''' </summary>
Friend Class frmFunctions
    Inherits Form

    ''' <summary>
    ''' Each button's lambda reads this field at click time, so it can be set after New and before
    ''' the first click. If it is still Nothing, the NullReferenceException is caught and shown as
    ''' an error line.
    ''' </summary>
    Public reg As clsRegistration2
    Public Property UserName As String = ""
    Public Property UserID As String = ""
    ''' <summary>
    ''' Read by Load for the details label and by Update Machine ID at click time.
    ''' </summary>
    Public Property MachineID As String = ""

    Private ReadOnly lblDetails As New Label With {.Dock = DockStyle.Top, .Height = 60}
    Private ReadOnly pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 96}
    Private ReadOnly txtInput As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtOutput As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}

    Sub New()
        Text = "Registration Functions"
        Size = New Size(640, 480)
        StartPosition = FormStartPosition.CenterParent
        ' Docking is applied from the last-added control backwards. So lblDetails takes the top,
        ' the buttons go under it, the input box under them, and txtOutput, added first, fills the
        ' rest.
        Controls.Add(txtOutput)
        Controls.Add(txtInput)
        Controls.Add(pnlButtons)
        Controls.Add(lblDetails)
        AddButton("Check Connection", Function() reg.CheckConnection)
        AddButton("Validate Connection", Function() reg.ValidateConnection)
        AddButton("Check DB Connection", Function() reg.CheckDBConnection)
        AddButton("Check If Registered", Function() reg.CheckIfRegistered)
        AddButton("Get Expiry Date", Function() reg.GetExpiryDate)
        AddButton("Create Trial", Function() reg.CreateTrial)
        AddButton("Activate Serial", Function() reg.ActivateSerial(txtInput.Text))
        AddButton("Update Machine ID", Function() reg.UpdateMachineID(MachineID, txtInput.Text))
    End Sub

    'The box above the answers holds the serial for Activate Serial, or the old machine ID for Update Machine ID
    Private Sub AddButton(strCaption As String, fnCall As Func(Of Object))
        Dim btn As New Button With {.Text = strCaption, .AutoSize = True}
        AddHandler btn.Click, Sub()
                                  Dim strAnswer As String
                                  Try
                                      ' A call that returns Nothing also ends up in the Catch,
                                      ' because ToString is then called on Nothing.
                                      strAnswer = fnCall().ToString
                                  Catch ex As Exception
                                      strAnswer = "Error: " & ex.Message
                                  End Try
                                  ' Answers are appended, so the output keeps a running log of
                                  ' every call made.
                                  txtOutput.AppendText(strCaption & ": " & strAnswer & vbCrLf)
                              End Sub
        pnlButtons.Controls.Add(btn)
    End Sub

    Private Sub frmFunctions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on first show, so the three properties must be set before Show or ShowDialog.
        lblDetails.Text = "User name: " & UserName & vbCrLf & "User ID: " & UserID & vbCrLf & "Machine ID: " & MachineID
    End Sub

End Class

''' <summary>The registration functions window, given its clsRegistration2 as reg2.</summary>
Friend Class frmFunctions2
    Inherits frmFunctions

    Public Property reg2 As clsRegistration2
        Get
            ' Reads and writes the same reg field the buttons use, so setting reg2 and setting reg
            ' have the same effect.
            Return reg
        End Get
        Set(value As clsRegistration2)
            reg = value
        End Set
    End Property

End Class
