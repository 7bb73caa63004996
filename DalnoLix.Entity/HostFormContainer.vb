' Interfaces that parent and child form parts implement to check readiness and to load and save
' data. IMMSControl3 returns result objects; IMMSControl2 reports readiness as HandleResult(Of
' String) and loads or saves with no result. IFormPartContainer3 also covers event binding and
' unbinding, running, disposal and child changes. Containers add checkControl for a child's
' change, and IFormPart2 raises changed.
Imports Lorvinix.ShareModule

Public Interface IMMSControl3
	Inherits ILoadable
	Function checkReady() As YesNoResult

	Function loadData() As SuccessFailResult
	Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
End Interface

''' <summary>
'''  父窗体与子窗体基础接口
''' </summary>
Public Interface IMMSControl2
	Inherits ILoadable

	Function checkReady() As HandleResult(Of String)

	Sub loadData()

	Sub saveData(pSaveToStorage As Boolean)
End Interface

''' <summary>
''' 父窗体与子窗体基础接口
''' </summary>
Public Interface IFormPartContainer3

	Function checkReady(sender As Object, pSubmit As Boolean) As HandleResult(Of String)

	Sub loadData()

	Sub saveData(pSaveToStorage As Boolean)

	Sub bindEvent()
	Sub breakEvent()
	Sub run()

	Property mLoaded As Boolean
	Sub disposeMe()

	Sub childrenChanged(sender As Object, e As EventArgs)
End Interface

Public Interface IFormPartContainer2
    Inherits IMMSControl2

    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface

''' <summary>
''' 父窗体与子窗体基础接口
''' </summary>
Public Interface IFormPartContainer
    Inherits IMMSControl

    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

End Interface

Public Interface IFormPart2
    Inherits IMMSControl2

    ' MOC文档中实体类型控件信息的改变
    Event changed As EventHandler

End Interface
