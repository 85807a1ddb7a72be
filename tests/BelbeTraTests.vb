' Drives frmTest and StatusList through reflection. The first test calls Reset, invokes the
' private tmr_Tick handler by hand until the timer disables itself, then checks the label and each
' item's status. The second test checks that adding or removing a StatusItem sets or clears its
' Parent.
Imports BelbeTra

Public Class BelbeTraTests

    ''' <summary>
    ''' Reads a non-public instance property by name; if no property has that name, GetProperty
    ''' returns Nothing and the GetValue call throws.
    ''' </summary>
    Private Shared Function Member(obj As Object, name As String) As Object
        Return obj.GetType.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    <Fact>
    Public Sub RunEndsWithSecondItemFailedAndTheRestComplete()
        Using f As New frmTest
            f.Reset()
            Dim tmr As Timer = Member(f, "tmr")
            Dim tick As MethodInfo = GetType(frmTest).GetMethod("tmr_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim ticks As Integer = 0
            ' The 10000-tick cap ends the loop if the timer never stops, so a hang shows up as a
            ' failed assertion.
            While tmr.Enabled AndAlso ticks < 10000
                tick.Invoke(f, New Object() {tmr, EventArgs.Empty})
                ticks += 1
            End While
            Dim stat As StatusList = Member(f, "stat")
            Assert.Equal("Tasks have completed, 1 task failed", CType(Member(f, "lbl"), Label).Text)
            For n As Integer = 0 To stat.Items.Count - 1
                Assert.Equal(If(n = 1, StatusItem.CurrentStatus.Failed, StatusItem.CurrentStatus.Complete), stat.Items(n).Status)
            Next
            Assert.Equal(50, stat.Items(1).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AddAndRemoveJoinTheItemToTheList()
        Using list As New StatusList
            Dim item As New StatusItem With {.Text = "Task"}
            list.Items.Add(item)
            Assert.Same(list, item.Parent)
            Assert.Equal(0, list.Items.IndexOf(item))
            list.Items.Remove(item)
            Assert.Null(item.Parent)
            Assert.Equal(-1, list.Items.IndexOf(item))
        End Using
    End Sub

End Class
