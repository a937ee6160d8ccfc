' Stand-in for ClickOnce's ApplicationDeployment, which can't be had here (Mono's
' System.Deployment holds no types). It holds only what the program reads: the deployment in use
' and its data folder, which is the program's own folder.
Namespace Global.System.Deployment.Application

    Public NotInheritable Class ApplicationDeployment

        Private Shared ReadOnly current As New ApplicationDeployment()

        Public Shared ReadOnly Property CurrentDeployment() As ApplicationDeployment
            Get
                Return current
            End Get
        End Property

        ''' <summary>
        ''' The folder that holds the activation file valappSL.cfg.
        ''' </summary>
        Public ReadOnly Property DataDirectory() As String
            Get
                Return Global.System.IO.Path.GetDirectoryName(GetType(ApplicationDeployment).Assembly.Location)
            End Get
        End Property
    End Class
End Namespace
