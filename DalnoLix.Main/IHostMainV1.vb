Namespace Global.DalnoLix.Contracts.Main.V1

    ''' <summary>
    ''' The program's main window as the start drives it: the add-in UI of IHostMainUI, and the
    ''' window's own controls, set up once its handle exists and before the modules attach to it.
    ''' </summary>
    Public Interface IHostMainV1
        Inherits DalnoLix.Contracts.Main.IHostMainUI

        Function initMyControls() As Lorvinix.ShareModule.SuccessFailResult

    End Interface

End Namespace
