' Stand-in for System.Deployment.Application (ClickOnce), whose assembly in Mono holds no types.
' ClickOnce is not to be had here: it answers as for a program that was not installed by ClickOnce.
' IsNetworkDeployed is False, and CurrentDeployment throws InvalidDeploymentException, as it does
' for such a program. It has only what the program's files call (UpdateForm, MainForm2).

Namespace Global.System.Deployment.Application

    Public NotInheritable Class ApplicationDeployment

        Private Const NotDeployed As String = "Application identity is not set."

        ' No copy of the program is network-deployed, so no instance is ever made.
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidDeploymentException(NotDeployed)
            End Get
        End Property

        Public Function CheckForUpdate() As Boolean
            Throw New InvalidDeploymentException(NotDeployed)
        End Function

        Public Function Update() As Boolean
            Throw New InvalidDeploymentException(NotDeployed)
        End Function

    End Class

    ' Thrown when the deployment can't be downloaded (for example with no network).
    Public Class DeploymentDownloadException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ' Thrown when the program has no deployment (it was not installed by ClickOnce).
    Public Class InvalidDeploymentException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
