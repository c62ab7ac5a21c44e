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

            ' The callers mean the program's main window, ibl, not the tool window MainForm.
            Public Function GetMainForm() As ibl
                Return ibl
            End Function

            ' The lexicon dialog and the dialog form are ExportForm in the mode the caller sets
            ' in Labels(12).
            Public Function GetLexiconDialog() As ExportForm
                Return ExportForm
            End Function

            Public Function GetDialogForm() As ExportForm
                Return ExportForm
            End Function

            ' The shared database connection.
            Public Function GetConnection() As SqlClient.SqlConnection
                Return AppUtilities.Connection
            End Function

            ' These names are forms that exist under another name; each caller's protocol is the
            ' one the named form reads. MainForm5 reads WarningCount (4, 8, 1) and
            ' StateCodes(17) = 12, which only the callers of these four names set.
            Public ReadOnly Property ResultsForm() As MainForm5
                Get
                    Return MainForm5
                End Get
            End Property

            Public ReadOnly Property TextViewerForm() As MainForm5
                Get
                    Return MainForm5
                End Get
            End Property

            Public ReadOnly Property OutputTableForm() As MainForm5
                Get
                    Return MainForm5
                End Get
            End Property

            Public ReadOnly Property ibz() As MainForm5
                Get
                    Return MainForm5
                End Get
            End Property

            ' TableExportForm is the only form that reads TopMargin 77 and 78.
            Public ReadOnly Property FilterDialog() As TableExportForm
                Get
                    Return TableExportForm
                End Get
            End Property

            ' OptionsForm2 reads LastErrorCode 4 and Labels(6) and answers with EndIndex, RetryCount
            ' and LastErrorCode 1, 2 or 3.
            Public ReadOnly Property TopicOptionsForm() As OptionsForm2
                Get
                    Return OptionsForm2
                End Get
            End Property

            ' MainForm17 answers with Labels(2) and Labels(3), or ConnectFailureCode 3 on cancel.
            Public ReadOnly Property ModelChoiceForm() As MainForm17
                Get
                    Return MainForm17
                End Get
            End Property

            ' OptionsDialog answers with IterationCount, ConnectFailureCode 23 and LastErrorCode.
            Public ReadOnly Property FORM_ch_SELECT_OBJECT() As OptionsDialog
                Get
                    Return OptionsDialog
                End Get
            End Property

            ' The same call as GetLexiconDialog: ExportForm in the mode set in Labels(12).
            Public ReadOnly Property icw() As ExportForm
                Get
                    Return ExportForm
                End Get
            End Property

            ' The main window, minimised again after a results window restores it.
            Public ReadOnly Property ViewerForm() As ibl
                Get
                    Return ibl
                End Get
            End Property

        End Class

    End Module

End Namespace
