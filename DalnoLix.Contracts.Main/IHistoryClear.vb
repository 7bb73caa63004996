Imports System.Data.Common

''' <summary>
''' Interface for class history clear
''' </summary>
Public Interface IHistoryClear
    Inherits IDisposable

    ''' <summary>
    ''' Clear history with earlierDate
    ''' </summary>
    ''' <param name="pTime">Date for seleted to clear history</param>
    Sub clearHistory(ByVal pTime As Date)

    ''' <summary>
    ''' Clear history with date manual
    ''' </summary>
    Sub clearHistory()

    ''' <summary>
    ''' Tells callers which clearHistory overloads to use. When true, use those taking a
    ''' DbConnection, which expect the caller to supply a connection. Otherwise use the overloads
    ''' without one.
    ''' </summary>
    ReadOnly Property needConnection As Boolean

    ''' <summary>
    ''' Clear history with earlier date and already connection
    ''' </summary>
    ''' <param name="pTime">Date for seleted to clea</param>
    ''' <param name="pConnection">already connection</param>
    Sub clearHistory(ByVal pTime As Date, ByVal pConnection As DbConnection)

    ''' <summary>
    ''' clear history with date selected manual and already connection
    ''' </summary>
    ''' <param name="pConnection">already connection</param>
    Sub clearHistory(ByVal pConnection As DbConnection)

End Interface
