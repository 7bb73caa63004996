Imports System.Net
Imports System.Text
Imports System.Threading
Imports DalnoLix.Extends.TallaRex

''' <summary>
''' How a send ends, as the operator sees it in the message center: the service's success, its
''' refusal with its reason, a reply that is no JSON, no service at the address; and no send at all
''' while the switch is off. The daily data go to the daily address.
''' </summary>
<Collection("Plugin")>
Public Class ReplyTests
    Private ReadOnly _Fixture As PluginFixture

    Public Sub New(pFixture As PluginFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' The message the daily export leaves in the message center, with the daily address set.
    ''' </summary>
    Private Function sendDaily(pDailyUrl As String) As String
        Dim lProperty As MyProperty = _Fixture.mPlugin.mProperty
        Dim lCount As Integer
        SyncLock _Fixture.mMessages
            lCount = _Fixture.mMessages.Count
        End SyncLock
        lProperty.mDailyExportURL = pDailyUrl
        Try
            _Fixture.mPlugin.exportDailyData()
        Finally
            lProperty.mDailyExportURL = _Fixture.mServiceUrl
        End Try
        SyncLock _Fixture.mMessages
            Return If(_Fixture.mMessages.Count > lCount, _Fixture.mMessages.Last(), Nothing)
        End SyncLock
    End Function

    <Fact>
    Public Sub ServiceAnswerDecidesTheMessage()
        Dim lProperty As MyProperty = _Fixture.mPlugin.mProperty
        Dim lTanks As Integer = _Fixture.mPlugin.mTankFarmAgent.mTankList.Count
        Dim lReal As String = lProperty.mRealExportURL
        ' Success: the daily data go to the daily address (the real-time one leads nowhere here).
        lProperty.mRealExportURL = "http://127.0.0.1:" & PluginFixture.freePort() & "/none"
        Try
            Assert.Equal("输出日结数据到华远液位平台:" & lTanks & " record(s) received", sendDaily(_Fixture.mServiceUrl))
        Finally
            lProperty.mRealExportURL = lReal
        End Try

        ' Refused: the service's reason is kept.
        Dim lCode As String = MyHub.mBase.mGlobalProperty.mWarehouseCode
        MyHub.mBase.mGlobalProperty.mWarehouseCode = ""
        Try
            Assert.Equal("输出日结数据到华远液位平台失败:data[0].BASE_CODE is empty", sendDaily(_Fixture.mServiceUrl))
        Finally
            MyHub.mBase.mGlobalProperty.mWarehouseCode = lCode
        End Try

        ' No service at the address.
        Assert.Equal("输出日结数据到华远液位平台失败:无法连接服务器", sendDaily("http://127.0.0.1:" & PluginFixture.freePort() & "/none"))
    End Sub

    <Fact>
    Public Sub ReplyThatIsNoJsonIsAFailure()
        Dim lPort As Integer = PluginFixture.freePort()
        Using lListener As New HttpListener
            lListener.Prefixes.Add("http://127.0.0.1:" & lPort & "/")
            lListener.Start()
            ' One SOAP reply whose return is an HTML page.
            Dim lServer As New Thread(
                Sub()
                    Try
                        Dim lContext As HttpListenerContext = lListener.GetContext()
                        Dim lBytes As Byte() = Encoding.UTF8.GetBytes("<S:Envelope xmlns:S=""http://schemas.xmlsoap.org/soap/envelope/""><S:Body><ns2:insertOilBaseRealStockDailyResponse xmlns:ns2=""http://yourcompany.com/""><return>&lt;html&gt;busy&lt;/html&gt;</return></ns2:insertOilBaseRealStockDailyResponse></S:Body></S:Envelope>")
                        lContext.Response.ContentType = "text/xml; charset=utf-8"
                        lContext.Response.OutputStream.Write(lBytes, 0, lBytes.Length)
                        lContext.Response.Close()
                    Catch ex As Exception
                        ' The listener closed before a request came (the test has failed then).
                    End Try
                End Sub)
            lServer.IsBackground = True
            lServer.Start()
            Dim lMessage As String = sendDaily("http://127.0.0.1:" & lPort & "/myservcices/servicebeanPort")
            Assert.StartsWith("输出日结数据到华远液位平台失败:", lMessage)
            Assert.NotEqual("输出日结数据到华远液位平台失败:无法连接服务器", lMessage)
        End Using
    End Sub

    <Fact>
    Public Sub NothingIsSentWhileTheSwitchIsOff()
        Dim lProperty As MyProperty = _Fixture.mPlugin.mProperty
        Dim lBefore As Integer = _Fixture.received("insertOilBaseRealStockDaily").Count
        lProperty.mExporDisable = True
        Try
            Assert.Null(sendDaily(_Fixture.mServiceUrl))
        Finally
            lProperty.mExporDisable = False
        End Try
        Assert.Equal(lBefore, _Fixture.received("insertOilBaseRealStockDaily").Count)
    End Sub
End Class
