Imports System.Net.NetworkInformation

''' <summary>
''' 授权数据: what a registration code grants, once decoded.
''' </summary>
Public Class SNData
    ''' <summary>The registration code the data came from.</summary>
    Public Property sn As String
    Public Property userID As String
    ''' <summary>How many operators the licence allows.</summary>
    Public Property userNumber As Integer
    ''' <summary>True for a licensed (official) copy; otherwise a trial that ends at mEndTime.</summary>
    Public Property mOfficial As Boolean
    Public Property mDebugAndDemo As Boolean
    Public Property mEndTime As Date
    ''' <summary>EnumSNFunction flags.</summary>
    Public Property mFunction As EnumSNFunction
    ''' <summary>The licensed modules (ExtendModuleEnum as Integer) and each module's value.</summary>
    Public Property mOrderModuleData As New Dictionary(Of Integer, Byte)
End Class

''' <summary>
''' 注册码控制. The registration code is read from sn.dat beside the program, from the dongle
''' (Lorvinix.SNHelper.MyDog) or from the user (FrmSN). Turning a code into SNData is not part of
''' these files, so every code read is refused and init stays False: the start stops at the
''' registration dialog. mSNData is Nothing until licence data is handed to the controller.
''' </summary>
Public Class SNControler
    Implements IDisposable

    Public Const snFileName As String = "sn.dat"
    Public mHalt As Boolean
    Private _InitOK As Boolean
    Private _SNData As SNData

    Public Property mSNData As SNData
        Get
            Return _SNData
        End Get
        Set(value As SNData)
            _SNData = value
            _InitOK = False
        End Set
    End Property

    Public ReadOnly Property mInitOK As Boolean
        Get
            Return _InitOK
        End Get
    End Property

    Public ReadOnly Property snFilePath As String
        Get
            Return IO.Path.Combine(Application.StartupPath, snFileName)
        End Get
    End Property

    ''' <summary>
    ''' True when licence data is present and in force: an official copy, or a trial whose end
    ''' date has not passed.
    ''' </summary>
    Public ReadOnly Property mValid As Boolean
        Get
            If _SNData Is Nothing Then Return False
            If _SNData.mOfficial Then Return True
            Return Date.Now <= _SNData.mEndTime
        End Get
    End Property

    Public ReadOnly Property mSoftAuthorization As Boolean
        Get
            Return _SNData IsNot Nothing AndAlso _SNData.mOfficial
        End Get
    End Property

    Public ReadOnly Property mOfficialVersion As Boolean
        Get
            Return mSoftAuthorization
        End Get
    End Property

    Public ReadOnly Property mAuthorizationInfo As String
        Get
            If _SNData Is Nothing Then Return "未注册"
            If _SNData.mOfficial Then Return getAuthorizationFunctionName() & "(正式版)"
            If _SNData.mDebugAndDemo Then Return getAuthorizationFunctionName() & "(调试演示版)"
            If Not mValid Then Return "试用已过期"
            Return String.Format("{0}(试用版,至{1})", getAuthorizationFunctionName(), _SNData.mEndTime.ToShortDateString)
        End Get
    End Property

    ''' <summary>
    ''' Looks for a code in sn.dat and then in the dongle when no licence data is present, and
    ''' asks the user for one while none is accepted.
    ''' </summary>
    Public Function init() As Boolean
        _InitOK = False
        If _SNData Is Nothing Then
            Dim lInfo As String = String.Empty
            If IO.File.Exists(snFilePath) Then
                If acceptCode(IO.File.ReadAllText(snFilePath)) Then Return checkValid()
                lInfo = "授权码文件中的注册码无效."
            End If
            Dim lDogCode As String = readDogCode()
            If Not String.IsNullOrEmpty(lDogCode) Then
                If acceptCode(lDogCode) Then Return checkValid()
                lInfo = "软件狗中的注册码无效."
            End If
            If Not inputSN(False, lInfo) Then Return False
        End If
        Return checkValid()
    End Function

    Private Function checkValid() As Boolean
        _InitOK = mValid
        Return _InitOK
    End Function

    ''' <summary>
    ''' Checks again while running: the licence may have expired since init.
    ''' </summary>
    Public Function run() As Boolean
        Return checkValid()
    End Function

    ''' <summary>
    ''' The registration dialog. Returns True when a code was accepted.
    ''' </summary>
    Public Function inputSN(pFromUser As Boolean, Optional pInfo As String = "") As Boolean
        Do
            Using lForm As New FrmSN
                lForm.snControler = Me
                lForm.info = If(pInfo, String.Empty)
                If lForm.ShowDialog() <> DialogResult.OK Then Return False
                Dim lCode As String
                If lForm.xFromFile.Checked Then
                    lCode = IO.File.ReadAllText(snFilePath)
                ElseIf lForm.xFromDog.Checked Then
                    lCode = readDogCode()
                    If String.IsNullOrEmpty(lCode) Then
                        pInfo = "没有找到软件狗."
                        Continue Do
                    End If
                Else
                    lCode = lForm.regCode
                End If
                If acceptCode(lCode) Then
                    IO.File.WriteAllText(snFilePath, lCode.Trim)
                    Return True
                End If
                pInfo = "注册码无效,请输入正确的注册码."
            End Using
        Loop
    End Function

    ''' <summary>
    ''' A code becomes licence data only through its decoding, which these files do not hold, so no
    ''' code is accepted here.
    ''' </summary>
    Private Function acceptCode(pCode As String) As Boolean
        Return False
    End Function

    Private Function readDogCode() As String
        Try
            Dim lResult = New Lorvinix.SNHelper.MyDog().readDog_Str(0, 100)
            If lResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.success Then Return Convert.ToString(lResult.mValue).Trim(ChrW(0), " "c)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "SNControler.readDogCode")
        End Try
        Return String.Empty
    End Function

    Public Function haveModule(ByVal moduleType As Integer) As Boolean
        Return mValid AndAlso _SNData.mOrderModuleData.ContainsKey(moduleType)
    End Function

    Public Function haveFunction(ByVal pFunction As EnumSNFunction) As Boolean
        Return mValid AndAlso (_SNData.mFunction And pFunction) = pFunction
    End Function

    ''' <summary>
    ''' The value the licence gives a module; 0 for a module it does not hold. pFirst is kept for
    ''' the callers and changes nothing.
    ''' </summary>
    Public Function getModuleValue(ByVal functionType As Integer, ByVal pFirst As Boolean) As Byte
        If Not haveModule(functionType) Then Return 0
        Return _SNData.mOrderModuleData(functionType)
    End Function

    Public Function getAuthorizationFunctionName() As String
        If haveFunction(EnumSNFunction.advanced) Then Return "高级版"
        If haveFunction(EnumSNFunction.professional) Then Return "专业版"
        Return "标准版"
    End Function

    Public Function lessProfessional() As Boolean
        Return Not haveFunction(EnumSNFunction.professional) AndAlso Not haveFunction(EnumSNFunction.advanced)
    End Function

    Public Function lessAdvanced() As Boolean
        Return Not haveFunction(EnumSNFunction.advanced)
    End Function

    ''' <summary>
    ''' The MAC address of the first network interface that is up and has one.
    ''' </summary>
    Public Function getMacAddress() As String
        Try
            For Each lNic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
                If lNic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                Dim lBytes As Byte() = lNic.GetPhysicalAddress.GetAddressBytes
                If lBytes.Length = 0 Then Continue For
                Return String.Join("-", Array.ConvertAll(lBytes, Function(b) b.ToString("X2")))
            Next
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "SNControler.getMacAddress")
        End Try
        Return String.Empty
    End Function

#Region "edition gating of controls"
    ' pControl is a WinForms control or a DotNetBar item; both have Enabled, Visible and (check
    ' boxes) Checked. pTag and pEnabledBefore are kept for the callers' argument lists.
    Public Sub disableIfLessThenProfessional(pControl As Object, Optional pTag As Object = Nothing)
        If pControl IsNot Nothing AndAlso lessProfessional() Then pControl.Enabled = False
    End Sub

    Public Sub disableIfLessProfessional(pControl As Object, Optional pTag As Object = Nothing)
        disableIfLessThenProfessional(pControl, pTag)
    End Sub

    Public Sub disableAndUnCheckedIfLessThenProfessional(pControl As Object, Optional pTag As Object = Nothing)
        If pControl Is Nothing OrElse Not lessProfessional() Then Return
        pControl.Checked = False
        pControl.Enabled = False
    End Sub

    Public Sub disableIfLessThenAdvanced(pControl As Object, Optional pTag As Object = Nothing)
        If pControl IsNot Nothing AndAlso lessAdvanced() Then pControl.Enabled = False
    End Sub

    Public Sub hideIfLessThenProfessional(pControl As Object, Optional pTag As Object = Nothing, Optional pEnabledBefore As Boolean = False)
        If pControl Is Nothing Then Return
        If pEnabledBefore Then pControl.Visible = True
        If lessProfessional() Then pControl.Visible = False
    End Sub

    Public Sub hideIfNoAuthorization(pControl As Object, pModule As Integer)
        If pControl IsNot Nothing AndAlso Not haveModule(pModule) Then pControl.Visible = False
    End Sub

    Public Sub disableChildIfNotRedundance(pControl As Control, Optional pTag As Object = Nothing)
        If pControl Is Nothing OrElse haveFunction(EnumSNFunction.remotingEnable) Then Return
        For Each lChild As Control In pControl.Controls
            lChild.Enabled = False
        Next
    End Sub
#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
        mHalt = True
    End Sub
End Class
