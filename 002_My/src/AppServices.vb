''' <summary>
''' The program's own name for Visual Basic's My: Forms and AppHost lead to My.Forms, Computer
''' to My.Computer and Application to My.Application, so every form, the registry and the
''' application info are the same objects under either name.
''' </summary>
Friend NotInheritable Class AppServices

    Friend Shared ReadOnly Property Forms() As Global.My.MyProject.MyForms
        Get
            Return Global.My.MyProject.Forms
        End Get
    End Property

    Friend Shared ReadOnly Property AppHost() As Global.My.MyProject.MyForms
        Get
            Return Global.My.MyProject.Forms
        End Get
    End Property

    Friend Shared ReadOnly Property Computer() As Global.My.MyComputer
        Get
            Return Global.My.MyProject.Computer
        End Get
    End Property

    Friend Shared ReadOnly Property Application() As Global.My.MyApplication
        Get
            Return Global.My.MyProject.Application
        End Get
    End Property

End Class

Namespace My

    Partial Friend Module MyProject

        ''' <summary>
        ''' The accessors that callers use on AppServices.Forms and AppServices.AppHost: each
        ''' returns the default instance of its form, the same one My.Forms gives.
        ''' </summary>
        Partial Friend NotInheritable Class MyForms

            Public Function GetProgressForm() As ProgressForm
                Return ProgressForm
            End Function

            Public Function GetStatusForm() As StatusForm
                Return StatusForm
            End Function

            Public Function GetExportOptionsForm() As ExportOptionsForm
                Return ExportOptionsForm
            End Function

            Public Function GetAssistantForm() As AssistantForm
                Return AssistantForm
            End Function

            ' The shared database connection.
            Public Function GetConnection() As SqlClient.SqlConnection
                Return AppUtilities.Connection
            End Function

        End Class

    End Module

End Namespace
