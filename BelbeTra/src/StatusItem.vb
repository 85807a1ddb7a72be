' Holds one task's text, status and progress, and passes every change on to the owning StatusList
' by calling its DrawItems, which lays out the rows again and invalidates the control. A change
' shows only once Parent is set. Without a parent, the setters just store the value. Value is
' clamped only when it is set, so changing Minimum or Maximum later does not bring an existing
' Value back into range.
Imports System.ComponentModel

''' <summary>
''' One task listed by a StatusList: its text, its status and, while it runs, its progress Value
''' between Minimum and Maximum. Any change redraws the list that holds it.
''' </summary>
<ToolboxItem(False)> _
Public Class StatusItem
    Inherits Component

    Public Enum CurrentStatus
        Pending
        Waiting
        Running
        Failed
        Complete
    End Enum

    Private mText As String = ""
    Private mStatus As CurrentStatus = CurrentStatus.Pending
    Private mValue As Integer = 0
    Private mMinimum As Integer = 0
    Private mMaximum As Integer = 100

    ''' <summary>
    ''' Redraw does nothing while this is Nothing.
    ''' </summary>
    <Browsable(False)> _
    Public Property Parent As StatusList

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Container As IContainer)
        MyClass.New()
        ' Adding the item to the container lets a designer-made components container dispose it
        ' with the form.
        Container.Add(Me)
    End Sub

    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            Redraw()
        End Set
    End Property

    Public Property Status() As CurrentStatus
        Get
            Return mStatus
        End Get
        Set(ByVal value As CurrentStatus)
            mStatus = value
            Redraw()
        End Set
    End Property

    Public Property Minimum() As Integer
        Get
            Return mMinimum
        End Get
        Set(ByVal value As Integer)
            mMinimum = value
            Redraw()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return mMaximum
        End Get
        Set(ByVal value As Integer)
            mMaximum = value
            Redraw()
        End Set
    End Property

    ' Kept between Minimum and Maximum
    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal value As Integer)
            ' With Minimum 0 and Maximum 100, setting 150 stores 100 and setting -5 stores 0. If
            ' Minimum is above Maximum, Math.Min and then Math.Max always give Minimum: with 50
            ' and 10, setting 30 stores 50.
            mValue = Math.Max(mMinimum, Math.Min(mMaximum, value))
            Redraw()
        End Set
    End Property

    Private Sub Redraw()
        If Parent IsNot Nothing Then Parent.DrawItems()
    End Sub

End Class
