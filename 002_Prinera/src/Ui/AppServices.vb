Namespace Ui
    ''' <summary>
    ''' The program's other name for My.Forms and My.Application (LicensedApplication), used as
    ''' Ui.AppServices.Forms / .Application / .AppInfo. A class with Shared members rather than a
    ''' Module, so that Imports Ui does not put Forms and Application into every importing file.
    ''' </summary>
    Friend NotInheritable Class AppServices
        Friend Shared ReadOnly Property Forms As Global.My.MyProject.MyForms
            Get
                Return Global.My.MyProject.Forms
            End Get
        End Property
        Friend Shared ReadOnly Property Application As Global.My.MyApplication
            Get
                Return Global.My.MyProject.Application
            End Get
        End Property
        Friend Shared ReadOnly Property AppInfo As Global.My.MyApplication
            Get
                Return Global.My.MyProject.Application
            End Get
        End Property
    End Class
End Namespace
