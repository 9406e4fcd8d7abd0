' Stand-in for ClickOnce's System.Deployment.Application.ApplicationDeployment: Mono's
' System.Deployment assembly holds no types. The program is never a ClickOnce install here.
Namespace Global.System.Deployment.Application

    Public Class ApplicationDeployment

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("The application was not installed by ClickOnce.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
    End Class
End Namespace
