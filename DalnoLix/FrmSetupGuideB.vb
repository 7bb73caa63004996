''' <summary>
''' Lets the user pick which extension modules this machine will run, as one step of a setup guide.
''' On load, it lists the modules offered for the local server or client role, shows only those
''' haveModule allows, and checks each one from its saved register value. On OK, it writes every
''' shown module's checked state to the register and adds the checked ones to the shared
''' selected-module list. Cancel and Back only set DialogResult (Cancel or Retry) for the caller.
''' </summary>
Public Class FrmSetupGuideB

   Public myGuide As GuideConfig
   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      ' If nothing is checked and the user answers No, the dialog stays open and nothing is saved.
      If Me.xCheckedListBoxModule.CheckedItems Is Nothing OrElse _
         Me.xCheckedListBoxModule.CheckedItems.Count = 0 Then
         If MsgBox("您没有选择任何功能模块，如继续，本机最多只能运行数据库服务或认证服务，而不能使用其他功能，要继续吗？", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
            Return
         End If
      End If
      ' Unchecked modules are written as False, so a True saved earlier is overwritten.
      For Each item As ValueObject In Me.xCheckedListBoxModule.Items
         If Me.xCheckedListBoxModule.CheckedItems.Contains(item) Then
            MyHub.mBase.mLocalSelectedModule.Add(CType(CInt(item.theValue), ExtendModuleEnum))
            MyHub.mBase.mLocalRegister.setValue(item.theValue.ToString, Boolean.TrueString)
         Else
            MyHub.mBase.mLocalRegister.setValue(item.theValue.ToString, Boolean.FalseString)
         End If
      Next
      Me.DialogResult = Windows.Forms.DialogResult.OK
   End Sub

   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
   End Sub

   Private Sub FrmSetupGuideA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Dim beSelect As Boolean
      Dim enumP As New EnumProvider
      Dim valueList As List(Of ValueObject) = enumP.getExtendModual(MyHub.mBase.mLocalIsServer)
      beSelect = False
      For Each valueItem As ValueObject In valueList
         ' A module with no saved entry defaults to "False" and starts unchecked.
         Dim temp As String = CStr(MyHub.mBase.mLocalRegister.getValue(valueItem.theValue.ToString, Boolean.FalseString))
         beSelect = Boolean.Parse(temp)
         If MyHub.mBase.mSNControler.haveModule(CInt(valueItem.theValue)) Then
            Me.xCheckedListBoxModule.Items.Add(valueItem, beSelect)
         End If
      Next
   End Sub

   Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
      ' Back returns Retry, which keeps it distinct from Cancel.
      Me.DialogResult = Windows.Forms.DialogResult.Retry
   End Sub
End Class
