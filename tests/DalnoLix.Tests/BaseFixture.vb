''' <summary>
''' The framework started as the program starts it (GlobalBase.init), behind the licence check: the
''' test database is upgraded to the current version, the setup guide counts as done on this
''' computer, and the test hands the licence controller its own decoded licence data.
''' </summary>
Public Class BaseFixture
    Inherits DatabaseFixture

    Public Sub New()
        MyBase.New()
        useTheUpgradedDatabase()
        MyHub.mBase.mSNControler.mSNData = createLicence(True, Date.Today.AddYears(1))
        MyHub.mBase.init().throwIfFalse()
    End Sub

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the tank monitor.
    ''' </summary>
    Public Shared Function createLicence(pOfficial As Boolean, pEndTime As Date) As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = pOfficial, .mEndTime = pEndTime, .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 1)
        Return lData
    End Function
End Class

<CollectionDefinition("Base")>
Public Class BaseCollection
    Implements ICollectionFixture(Of BaseFixture)
End Class
