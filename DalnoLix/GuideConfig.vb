' Runs the first-time setup guide as a loop over a string step flag that goes "A", "B", "C", "E",
' then "F" or "G", and ends at "guideOver". showSystemConfigGuide first checks the serial
' controller and records the install path. It then shows one dialog per step. goGuideNext pushes
' the current step onto a history list, so a dialog that returns Retry can pop back with
' goGuideBack. On a first run each new step is saved to the local register, and systemReady reads
' that same value to decide whether the guide has already finished. Each step dialog receives this
' object through myGuide.
Imports System.Data.SqlClient

Public Class GuideConfig
  ''' <summary>
  ''' Public, and reset from MyHub.mBase.connectionString each time showSystemConfigGuide starts, so
  ''' changes made during one run do not carry into the next.
  ''' </summary>
  Public connectionBuilder As New SqlConnectionStringBuilder

  Private _configGuideFlag As String = String.Empty

  ''' <summary>
  ''' History of visited steps, with the newest at the end; it is never cleared, so a second run
  ''' keeps the first run's entries.
  ''' </summary>
  Private m_guideList As New ArrayList

  ''' <summary>
  ''' For example, calling goGuideNext("E") while at "C" leaves the history ending in "C" and the
  ''' flag at "E".
  ''' </summary>
  Public Sub goGuideNext(ByVal str As String)
    m_guideList.Add(_configGuideFlag)
    _configGuideFlag = str
  End Sub

  ''' <summary>
  ''' With an empty history this does nothing, and the current step is shown again.
  ''' </summary>
  Public Sub goGuideBack()
    If m_guideList.Count > 0 Then
      _configGuideFlag = CStr(m_guideList(m_guideList.Count - 1))
      m_guideList.RemoveAt(m_guideList.Count - 1)
    End If
  End Sub

  ''' <summary>
  ''' Also overwrites the in-memory step with the stored one; returns True only when the stored
  ''' value is exactly "guideOver".
  ''' </summary>
  Public Function systemReady() As Boolean
    _configGuideFlag = getConfigGuideProgress()
    If _configGuideFlag = "guideOver" Then Return True
    Return False
  End Function
  ''' <summary>
  ''' Returns False if the serial check fails or any step dialog is cancelled. When first is False,
  ''' progress is never written, so systemReady keeps reporting the earlier stored state.
  ''' </summary>
  Public Function showSystemConfigGuide(ByVal first As Boolean) As Boolean
    _configGuideFlag = "A"
    connectionBuilder.ConnectionString = MyHub.mBase.connectionString


    '加载序列号(带有通信机制)
    If Not MyHub.mBase.mSNControler.mInitOK AndAlso Not MyHub.mBase.mSNControler.init Then
      MsgBox("没有提供有效的注册码,或注册码已过期.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
      Return False
    End If
    writeInstallPath()

    Do
      Select Case _configGuideFlag
        Case "A"
          Dim fForm As New FrmSetupGuideA
          fForm.myGuide = Me
          If fForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            goGuideNext("B")
            fForm.Close()
          Else
            fForm.Close()
            Return False
          End If


        Case "B" '安装SQL服务器
          Dim fForm As New FrmSetupGuideB
          fForm.myGuide = Me
          fForm.ShowDialog()
          ' Retry means go back one step; any result other than OK or Retry ends the guide with
          ' False.
          If fForm.DialogResult = Windows.Forms.DialogResult.OK Then
            goGuideNext("C")
          ElseIf fForm.DialogResult = Windows.Forms.DialogResult.Retry Then
            goGuideBack()
          Else
            fForm.Close()
            Return False
          End If
          fForm.Close()

        Case "C" 'SQL连接设置
          Dim fForm As New FrmSetupGuideC1
          fForm.myGuide = Me
          fForm.ShowDialog()
          If fForm.DialogResult = Windows.Forms.DialogResult.OK Then
            goGuideNext("E")
          ElseIf fForm.DialogResult = Windows.Forms.DialogResult.Retry Then
            goGuideBack()
          Else
            fForm.Close()
            Return False
          End If
          fForm.Close()


        Case "E" 'SQL连接设置
          Dim fForm As New FrmSetupGuideE
          fForm.myGuide = Me
          Try
            ' If a user already exists, the dialog is skipped; the next step is "F" when the local
            ' machine is the server and "G" otherwise.
            If fForm.hasUser() Then
              goGuideNext(IIf(MyHub.mBase.mLocalIsServer, "F", "G"))
            Else
              If fForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                goGuideNext(IIf(MyHub.mBase.mLocalIsServer, "F", "G"))
              ElseIf fForm.DialogResult = Windows.Forms.DialogResult.Retry Then
                goGuideBack()
              Else
                fForm.Close()
                Return False
              End If
            End If
          Catch ex As SqlException
            ' A database error is shown, and the guide pops back to the previous step, normally
            ' "C", so the connection can be set again; other errors are rethrown out of the guide.
            MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "", "初始化数据库设置出现问题")
            goGuideBack()
            '重新执行登录
          Catch ex As Exception
            MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "", "初始化设置出现问题")
            Throw ex
          Finally
            fForm.Close()
          End Try

        Case "F"
          Dim fForm As New FrmSetupGuideF
          ' The result of steps F and G is ignored, and both always finish the guide.
          fForm.ShowDialog()
          fForm.Close()
          goGuideNext("guideOver")

        Case "G"
          Dim fForm As New FrmSetupGuideG
          fForm.ShowDialog()
          fForm.Close()
          goGuideNext("guideOver")
        Case Else
          ' Any unknown step name restarts the guide at "A".
          _configGuideFlag = "A"
      End Select
      ' Saving after every step lets a later systemReady see partial progress; only "guideOver"
      ' counts as finished.
      If first Then MyHub.mBase.mLocalRegister.setValue("Init", "appConfigGuide", _configGuideFlag)
    Loop Until _configGuideFlag = "guideOver"
    MyHub.mBase.saveComputerOption()
    Return True
  End Function


  Private Function getConfigGuideProgress() As String
    Return MyHub.mBase.mLocalRegister.getValue("Init", "appConfigGuide", String.Empty)
  End Function

  Private Sub writeInstallPath()
    With My.Computer.Registry
      ' My.Computer.Registry.SetValue treats mSectionKey as a full key path and writes the
      ' application folder there as installPath.
      .SetValue(MyHub.mBase.mLocalRegister.mSectionKey, "installPath", My.Application.Info.DirectoryPath)
    End With
  End Sub

  Public Function installLocalSqlServer(ByVal exeFile As String, ByVal iniFile As String) As Process
    ' The ini path is passed as a quoted /settings argument, e.g. C:\a b.ini becomes /settings
    ' "C:\a b.ini".
    Return installSqlServer(exeFile, String.Format("/settings ""{0}""", iniFile))
  End Function
  Public Function installNetSqlServer(ByVal exeFile As String, ByVal iniFile As String) As Process
    Return installSqlServer(exeFile, String.Format("/settings ""{0}""", iniFile))
  End Function
  ''' <summary>
  ''' Quotes the executable path and starts it without waiting. It returns the running Process with
  ''' events enabled, so Exited can be handled; if the start fails, the message is shown and Nothing
  ''' is returned.
  ''' </summary>
  Public Function installSqlServer(ByVal exeFile As String, ByVal args As String) As Process

    Dim fPSI As New ProcessStartInfo
    fPSI.FileName = String.Format("""{0}""", exeFile)
    fPSI.Arguments = args

    Dim fProcess As New Process
    Try

      With fProcess
        .StartInfo = fPSI
        .EnableRaisingEvents = True
        .Start()
      End With
      Return fProcess
    Catch ex As Exception
      MsgBox("执行安程时出现如下错误:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
      Return Nothing
    Finally

    End Try


  End Function

End Class
