' Stand-in for ClickOnce's System.Deployment.Application, which Mono does not have.
' It holds only the members DraraVik calls and reports, as is true here, that the program
' was not network-deployed.
Namespace System.Deployment.Application

    Public Class ApplicationDeployment

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                ' Fixed at False in this stub, whereas ClickOnce returns True when the application
                ' was network-deployed.
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidDeploymentException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
            Get
                ' Always 0.0 in this stub, whereas ClickOnce gives the version of the current
                ' deployment.
                Return New Version(0, 0)
            End Get
        End Property

        Public Function CheckForDetailedUpdate() As UpdateCheckInfo
            Throw New InvalidOperationException("Application is not network deployed.")
        End Function

        Public Function Update() As Boolean
            Throw New InvalidOperationException("Application is not network deployed.")
        End Function

    End Class

    Public Class UpdateCheckInfo
        Public ReadOnly Property UpdateAvailable As Boolean
        Public ReadOnly Property IsUpdateRequired As Boolean
        Public ReadOnly Property MinimumRequiredVersion As Version
    End Class

    Public Class DeploymentException
        Inherits SystemException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class DeploymentDownloadException
        Inherits DeploymentException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class InvalidDeploymentException
        Inherits DeploymentException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
