''' <summary>
''' Declarations of the native WtOPCSvr exports. Each Alias is the x86 stdcall decorated name: a
''' leading underscore, then @ and the number of argument bytes on the stack. The declared
''' parameters must add up to that number. An address, Integer, UInteger or Short takes 4 bytes, a
''' Double 8, and an Object, marshalled as a VARIANT, 16. For example, CreateTag@28 is 4 (Name) + 16
''' (Value) + 4 (InitialQuality) + 4 (IsWritable), and UpdateTagWithTimeStamp@32 is 4 + 16 + 4 + 8.
''' Changing a parameter's type, or ByRef to ByVal, without a matching export change breaks that
''' balance. Boolean results in a Declare are marshalled as a 4-byte Win32 BOOL.
''' </summary>
Module OPCFunction
    ''' <summary>
    ''' Same layout as the Win32 FILETIME: a 64-bit count of 100-nanosecond intervals split into two
    ''' 32-bit halves, low half first. Only ReadTagWithTimeStamp takes this structure; the update
    ''' and conversion calls pass timestamps as Double.
    ''' </summary>
    Public Structure FileTime
        ''' <summary>
        ''' Declared signed, so treat it as unsigned when joining the halves. For example, -1 stands
        ''' for &amp;HFFFFFFFF, and the value is high * 2^32 + (low And &amp;HFFFFFFFFL).
        ''' </summary>
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    'Delegate conventions
    Public Delegate Sub DGWriteCallback(ByVal pItemhandle As Integer, ByRef pNewValue As Object, ByRef pDeviceError As Integer)
    ''' <summary>
    ''' Both delegate types are handed to native code, which keeps the function pointer after the
    ''' Enable call returns. The delegate instance must stay referenced for as long as the callback
    ''' is enabled, or the garbage collector may free it while native code can still call it. Path
    ''' and item arrive ByRef As Byte, which is the address of the first byte of each text.
    ''' </summary>
    Public Delegate Sub DGUnknownItemCallback(ByRef pPath As Byte, ByRef pItem As Byte)

    'DLL declarations for server operations

    'Sets up the OPC server and registers it with COM/DCOM
    ' CLSID_Svr is the server's class ID
    ' Name is the progID of this server
    ' Param - ServerRate specifies the server's rate in milliseconds so it can send data to ' it's client  ServerRate
    ' Return - Returns the server CLSID that's to be used by UpdateRegistry if the server server
    ' need to add a program to the file's startup group  Retval
    Public Declare Function WTOPCsvrRevision Lib "WtOPCSvr" Alias "_WTOPCsvrRevision@0" () As Short

    Public Declare Function InitWTOPCsvr Lib "WtOPCSvr" Alias "_InitWTOPCsvr@8" (ByRef CLSID_Svr As Byte, ByVal ServerRate As UInteger) As Boolean

    Public Declare Function UninitWTOPCsvr Lib "WtOPCSvr" Alias "_UninitWTOPCsvr@0" () As Integer

    'Sets or changes the server's data refresh rate.
    ' ServerRate indicates how fast the server is to refresh it's outgoing data in milliseconds.  Retval
    Public Declare Function ResetServerRate Lib "WtOPCSvr" Alias "_ResetServerRate@4" (ByVal ServerRate As Integer) As Integer

    'Sets the vendor's information.
    ' VendorInfo is a null-term string. Retval
    Public Declare Function SetVendorInfo Lib "WtOPCSvr" Alias "_SetVendorInfo@4" (ByRef VendorInfo As Byte) As Boolean

    Public Declare Function UpdateRegistry Lib "WtOPCSvr" Alias "_UpdateRegistry@16" (ByRef CLSID_Svr As Byte, ByRef Name As Byte, ByRef Descr As Byte, ByRef ExePath As Byte) As Integer

    Public Declare Function AddLocalServiceKeysToRegistry Lib "WtOPCSvr" Alias "_AddLocalServiceKeysToRegistry@4" (ByRef Name As Byte) As Integer

    Public Declare Function UnregisterServer Lib "WtOPCSvr" Alias "_UnregisterServer@8" (ByRef CLSID_Svr As Byte, ByRef Name As Byte) As Boolean

    'OPC server tag transactions
    'Creates a tag. The tag is added to the OPC Server database but is undefined prior to the
    ' Server's databuilding update. This function returns the handle to the tag
    ' Param  - Name is the tag's name
    ' Param  - Value is the tag's value
    ' Param  - InitialQuality is the tag's initial quality.
    ' Param  - IsWritable is a boolean that determines whether or not the tag is writeable
    ' Return - Returns a handle to the newly created tag
    ' Retval
    Public Declare Function CreateTag Lib "WtOPCSvr" Alias "_CreateTag@28" (ByRef Name As Byte, ByVal Value As Object, ByVal InitialQuality As Short, ByVal IsWritable As Integer) As Integer

    'Updates a tag.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - Value is the new tag value
    ' Param3 - Quality is the tag's new quality. Retval
    Public Declare Function UpdateTag Lib "WtOPCSvr" Alias "_UpdateTag@24" (ByVal TagHandle As Integer, ByVal Value As Object, ByVal Quality As Short) As Integer

    'Updates a tag with a timestamp.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - Value is the new tag value
    ' Param3 - Quality is the tag's new quality
    ' Param4 - TimeStamp is the new OPC tag timestamp. Retval
    Public Declare Function UpdateTagWithTimeStamp Lib "WtOPCSvr" Alias "_UpdateTagWithTimeStamp@32" (ByVal TagHandle As Integer, ByVal Value As Object, ByVal Quality As Short, ByVal Timestamp As Double) As Integer

    'Updates a tag by name
    ' Param1 - Name is the tag's name
    ' Param2 - Value is the tag's value
    ' Param3 - Quality is the tag's quality.
    ' Note   - This function is much slower then using tag handle updates. Retval
    Public Declare Function UpdateTagByName Lib "WtOPCSvr" Alias "_UpdateTagByName@24" (ByRef Name As Byte, ByVal Value As Object, ByVal Quality As Short) As Integer

    'Call before updating many tags.
    'This function tell OPC to suspend sending tag updates to its clients. Use this
    'with a UpdateTagToList to send all updates at once for the greatest efficiency.
    'Important: You MUST call EndUpdate every time you call StartUpdate.
    ' Retval
    Public Declare Function StartUpdateTags Lib "WtOPCSvr" Alias "_StartUpdateTags@0" () As Integer

    'Updates a tag. This function should be used with a StartUpdateTags and
    ' EndUpdateTags to efficiently update multiple tags.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - Value is the new tag's value
    ' Param3 - Quality is the tag's quality. Retval
    Public Declare Function UpdateTagToList Lib "WtOPCSvr" Alias "_UpdateTagToList@24" (ByVal TagHandle As Integer, ByVal Value As Object, ByVal Quality As Short) As Integer

    'Call when done updating many tags. This function tell OPC to resume sending tag
    'updates to its clients after a StartUpdateTags and a UpdateTagToList sequence.
    ' Retval
    Public Declare Function EndUpdateTags Lib "WtOPCSvr" Alias "_EndUpdateTags@0" () As Integer

    'Sets a tag's properties. Note that this function changes the properties in OPC's
    'database. Actual 'property' value changes should be set using the UpdateTag
    'function in conjunction with Item Properties. You may, however use this function
    'to build the OPC_PROPERTIES data for each tag.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - PropertyID is the id code of the property to be set
    ' Param3 - Description is the property description
    ' Param4 - Value is the property value
    ' Retval
    Public Declare Function SetTagProperties Lib "WtOPCSvr" Alias "_SetTagProperties@28" (ByVal TagHandle As Integer, ByVal PropertyID As Integer, ByRef Description As Byte, ByVal Value As Object) As Integer

    'Note: This function is currently NOT implemented !!!!
    'Reads a tag's data that exists in OPC's address space. This function is used to
    'allow the WTOPCsvr DLL users a way to see what exists in OPC's tag database.
    'ReadTag should never be used to send live data to a client. Instead, calls to
    'the UpdateTag function should be used to send live data.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - Value is a variant that contains the new tag value
    ' Param3 - Quality is the tag's quality
    ' Retval
    Public Declare Function ReadTag Lib "WtOPCSvr" Alias "_ReadTag@8" (ByVal TagHandle As Integer, ByRef Value As Object) As Integer

    'Note: This function is currently NOT implemented !!!!
    'Reads a tag's data and timestamp that exists in OPC's address space. This
    ' function is used to allow the WTOPCsvr DLL users a way to see what exists in
    ' OPC's tag database. ReadTag should never be used to send live data to a client
    ' Instead, calls to the UpdateTag/UpdateTagWithTimeStamp function should be used
    ' to send live data.
    ' Param1 - TagHandle is a handle to the tag
    ' Param2 - Value is a variant that contains the new tag value
    ' Param3 - Quality is the tag's quality
    ' Param4 - Timestamp is the OPC tag timestamp
    ' Retval
    Public Declare Function ReadTagWithTimeStamp Lib "WtOPCSvr" Alias "_ReadTagWithTimeStamp@16" (ByVal TagHandle As Integer, ByRef Value As Object, ByRef Quality As Short, ByRef Timestamp As FileTime) As Integer

    'Suspends OPC updates to its clients.
    ' Param1 - TagHandle is a handle to the tag.
    ' Param2 - OnOff is the suspend flag - 1 to suspend, 0 to enable updates
    ' Retval
    Public Declare Function SuspendTagUpdates Lib "WtOPCSvr" Alias "_SuspendTagUpdates@8" (ByVal TagHandle As Integer, ByVal OnOff As Integer) As Integer

    'Call to delete/destroy a tag.
    ' Param - TagHandle is a handle to the tag
    ' Retval
    Public Declare Function RemoveTag Lib "WtOPCSvr" Alias "_RemoveTag@4" (ByVal TagHandle As Integer) As Integer

    ' Returns the number of clients currently connected to the server
    ' Retval
    Public Declare Function NumbrClientConnections Lib "WtOPCSvr" Alias "_NumbrClientConnections@0" () As Integer

    ' Calling this function forces that client to release it's server object and shutdown.
    Public Declare Sub RequestDisconnect Lib "WtOPCSvr" Alias "_RequestDisconnect@0" ()

    'Refreshes all active tags for all clients. This is the equvalent of an OPC "Cache/Device Read" request
    'Retval 
    Public Declare Function RefreshAllClients Lib "WtOPCSvr" Alias "_RefreshAllClients@0" () As Integer

    'Conversion functions
    'Converts a VB date to OPC's file time format
    ' Param1 - VBDate is the VB date
    ' Param2 - Timestamp is the OPC timestamp. Retval
    Public Declare Function ConvertVBDateToFileTime1 Lib "WtOPCSvr" Alias "_ConvertVBDateToFileTime1@8" (ByRef VBDate As Date, ByRef Timestamp As Double) As Integer

    'Converts OPC's timestamp to VB's date
    ' Param1 - Timestamp is the OPC filetime
    ' Param2 - VBDate is the returned VB date. Retval
    Public Declare Function ConvertFileTimeToVBDate1 Lib "WtOPCSvr" Alias "_ConvertFileTimeToVBDate1@8" (ByRef Timestamp As Double, ByRef VBDate As Date) As Integer

    'Wonderware specific DLL exports
    'Forces a 30 minute timer to be activated in the OPC server. Calls to UpdateRegistry are 
    ' verified when a client has the OPC Server locked and that client stops calling into the 
    ' WTOPCsvr.DLL. This happens frequently when the Wonderware I/O Server has an application stop 
    ' running while the server has been locked by a client. This entry point forces the server to
    ' activate a cleanup, 30 minute timer that will poll to see if UpdateRegistry has unregistered
    ' the server after an application exit. Once Updateregistry is called from that application, 
    ' the timer will be destroyed. If 30 minutes elapses durring the polling process, the server
    ' will be force closed by the OPC framework. Authorization is pass-through string that unlocks
    ' this function for different use. Currently, Wonderware uses the magic string "WonderwareDeactivateLocks"
    ' Retval
    Public Declare Function Deactivate30MinTimer Lib "WtOPCSvr" Alias "_Deactivate30MinTimer@4" (ByRef Authorization As Byte) As Integer

    'Reports an event to the name event log... This should be used with CAUTION as to not fill the log with useless information
    ' Param - Msg - String to be stored in the event log
    '       - Severity - is one of EVENTLOG_ERROR_TYPE, EVENTLOG_WARNING_TYPE or EVENTLOG_INFORMATION_TYPE
    ' Considerations: Since the entire record enters the VI event history, the string should include
    ' meaningful text to differentiate what record the entry is coming from. For example, if this 
    ' interface is dealing with more than one OPC server and an error occurs, the developer should add
    ' paramters like "Server=", SessionID=", etc. to the string to differentiate the activity and make
    ' diagnosing 'machine gun' events possible.
    ' Retval
    Public Declare Function UserAEMessage Lib "WtOPCSvr" Alias "_UserAEMessage@8" (ByRef Msg As Byte, ByVal Severity As Integer) As Integer


    'Use this to set failure limits on an item
    'PARAMETERS:    TagHandle - the tag Id
    '               LevelID - the level number between 0 and 3 (Atm 3 levels of failure are supported)
    '               Limit - the limit at which once greater than this value, the failure will be set
    '               Enabled - is the level operated (If Disabled, it acts as everything was passed)
    '               Severity - The failure Severity
    'This is set up so that once the limit goes below, cross over the failure limit, and then 
    'fall back down below, the cycle repeats itself. I.E. v 1 -> ^ 2 -> v 1 -> ^ 2...
    'The other implementation seemed to act really wierdly (IMHO) and so I will not pursue it for now.
    Public Declare Function SetItemLevelAlarm Lib "WtOPCSvr" Alias "_SetItemLevelAlarm@20" (ByVal TagHandle As Integer, ByVal LevelID As Integer, ByVal Limit As Single, ByVal Severity As Integer, ByVal Enabled As Integer) As Integer

    'Use this to retrieve the current failure limits on an item
    'PARAMETERS:    TagHandle - the tag Id
    '               LevelID - the level number between 0 and HIGH_LEVEL
    '               Limit - the limit at which once greater than this value, the failure will be set
    '               Enabled - is the level operated (If Disabled, it acts as everything was passed)
    '               Severity - The failure Severity
    Public Declare Function GetItemLevelAlarm Lib "WtOPCSvr" Alias "_GetItemLevelAlarm@20" (ByVal TagHandle As Integer, ByVal LevelID As Integer, ByRef Limit As Single, ByRef Severity As Integer, ByRef Enabled As Integer) As Integer

    'Use this to enable write notification callbacks
    '    Param has the format of
    ' Sub NotificationCallback(ByVal TagHandle As Integer, ByRef NewValue As Variant, ByRef DeviceError As Integer) 
    ' This enables the DLL to put the device error returned from the original callback
    Public Declare Function EnableWriteNotification Lib "WtOPCSvr" Alias "_EnableWriteNotification@8" (ByVal Callback As DGWriteCallback, ByVal ConvertToNative As Integer) As Integer

    'Use this to enable unknown tag notification callbacks
    '    Param has the format of
    ' UnknownItemCallback(ByRef PathName As String, ByRef ItemName As String) 
    Public Declare Function EnableUnknownItemNotification Lib "WtOPCSvr" Alias "_EnableUnknownItemNotification@4" (ByVal Callback As DGUnknownItemCallback) As Integer

    'Use this to enable item removal notification callbacks
    '    Param has the format of
    ' Sub ItemremovedCallback(ByVal Itemhandle As Integer, ByRef PathName As String, ByRef ItemName As String)
    Public Declare Function EnableItemRemovalNotification Lib "WtOPCSvr" Alias "_EnableItemRemovalNotification@4" (ByVal Callback As Integer) As Integer

    'Use this to enable client disconnect notification callbacks
    '    Param has the format of
    ' Sub DisconnectCallback(ByVal nConnects As Integer)
    Public Declare Function EnableDisconnectNotification Lib "WtOPCSvr" Alias "_EnableDisconnectNotification@4" (ByVal Callback As Integer) As Integer

    'Use this to enable events to the custom Server (Excluded in ActiveX control due to an added notification callback)
    '    Param has the format of
    'EventMsgCallback(ByRef Message As String) 
    Public Declare Function EnableEventMsgs Lib "WtOPCSvr" Alias "_EnableEventMsgs@4" (ByVal Callback As Integer) As Integer

    'Use this to enable device read with client callback handles
    'Functionality equivalent to the ReadTagWithTimeStamp but more convenient
    'functionality
    Public Declare Function EnableDeviceRead Lib "WtOPCSvr" Alias "_EnableDeviceRead@4" (ByVal Callback As Integer) As Integer

    '*********************************************************************
    'EXAMPLE CALLBACK FUNCTIONS FOR THE ABOVE
    '*********************************************************************
    'THIS IS THE WRITE CALLBACK>>SEE VB6 SAMPLE
    Sub NotificationCallback(ByVal TagHandle As Integer, ByRef newValue As Object, ByRef DeviceError As Integer)

    End Sub

    'EXAMPLE unknown item callback
    Sub UnknownItemCallback(ByRef PathName As Byte, ByRef ItemName As Byte)
    End Sub

    'EXAMPLE item removal callback
    Sub ItemremovedCallback(ByVal Itemhandle As Integer, ByRef PathName As Byte, ByRef ItemName As Byte)
    End Sub

    'EXAMPLE client disconnect alert
    Sub DisconnectCallback(ByVal nConnects As Integer)
    End Sub

    'EXAMPLE of an unsolicited event
    Sub EventMsgCallback(ByRef Msg As Byte)
    End Sub

    'EXAMPLE of device reads
    'This is identical to Read Tag with Timstamp except
    'that is is active with callbacks and thus more convenient for
    'device reads
    Sub DeviceReadCallback(ByVal TagHandle As Integer, ByRef newValue As Object, ByRef Quality As Short, ByRef Timestamp As Date)
    End Sub

End Module
