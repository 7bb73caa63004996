Imports System
''' <summary>
''' 通讯事忙处理，无附加信息。
''' </summary>
''' <remarks></remarks>
Public Delegate Sub CommHandlerNoArgs()
