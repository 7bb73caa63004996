' Draws a heat-map style view of a tank's shell temperature points in three picture boxes: the
' roof and floor as ellipses and the wall as an unrolled rectangle. A ShellTemperatureController
' supplies the filtered point list and the statistics; its filter event reloads the list and
' forces a full redraw, and its data event asks for a throttled redraw. Each point is painted as a
' red or blue radial alpha disc on a mask bitmap, and colorize then turns the mask's alpha into
' colours from hot and cool palette strips loaded from PNG files. Each draw rebuilds one
' rectangle-to-point map per picture, and the click and mouse-move handlers use these maps to
' raise eTemPointClick and position a tooltip label. The control must receive a controller through
' setParameter and be loaded before run binds the events and draws.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports Newtonsoft.Json
Imports DalnoLix.Entity
Imports DalnoLix.HostView
Imports System.IO
Imports System.Linq
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports DalnoLix.ShareModuleV201

Public Class UCShellTemperatureImageView
    Implements ITankContainer

    ''' <summary>
    ''' Raised with the configured point whose hit rectangle contains the cursor when one of the
    ''' three pictures is clicked.
    ''' </summary>
    Public Event eTemPointClick As EventHandler(Of ShellTemEventArgs)

    Private _Tank As TankBase
    ''' <summary>
    ''' The setter ignores design mode and Nothing. It unhooks the controller events before swapping
    ''' the tank, and it calls run (rebind and reload) only once Load has set mLoaded.
    ''' </summary>
    Public Property mTank() As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            If Me.DesignMode Then Return
            If value Is Nothing Then Return
            If _Tank IsNot Nothing Then Me.breakEvent()
            _Tank = value
            If Me.mLoaded Then Me.run()
        End Set
    End Property

    Private _ShellController As ShellTemperatureController

    ''' <summary>
    ''' Unhooks the current controller's events before replacing it, so the old controller stops
    ''' calling into this control. Assigning mTank afterwards then starts run if the control is
    ''' already loaded.
    ''' </summary>
    Public Sub setParameter(ByVal pTank As TankBase, ByVal pShellControler As ShellTemperatureController)
        If _Tank IsNot Nothing Then Me.breakEvent()
        _ShellController = pShellControler
        Me.mTank = pTank
    End Sub

    Private _DataList As List(Of ETConfigShellTemperature)

    ''' <summary>
    ''' Radius in pixels of each point's gradient disc. loadData overwrites it with the tank's view
    ''' range times 5, so a range of 4 gives 20 px and a 40 x 40 disc.
    ''' </summary>
    Private _gradientRadiu As Integer = 25 '闪烁点的半径为25
    ''' <summary>
    ''' Shared, so every instance of this control serialises its drawing through the same lock.
    ''' </summary>
    Private Shared _lockDraw As Object = New Object
    ''' <summary>
    ''' Blend position between the disc edge (0) and its centre (1) where the deviation-scaled
    ''' colour sits. From there to the centre the colour ramps up to full opacity.
    ''' </summary>
    Private _brushStop As Single = 0.8F '阴影减轻程度由此确定，0.8F为默认值，值越大，边缘扩展越少

    ''' <summary>
    ''' Maps a hit rectangle (the drawn disc shrunk by a quarter on each side) to its point. Each
    ''' draw of that picture clears and refills it, and the click and hover handlers read it.
    ''' </summary>
    Private _topPointDict As Dictionary(Of Rectangle, ETConfigShellTemperature)
    Private _wallPointDict As Dictionary(Of Rectangle, ETConfigShellTemperature)
    Private _BottomPointDict As Dictionary(Of Rectangle, ETConfigShellTemperature)

    ''' <summary>
    ''' Maps the average shell temperature to the background colour of all three pictures.
    ''' </summary>
    Private _basePalette As ShellTemPalette

    '0-255 温度color
    '暖色：白-红
    Private _hotPalette As Integer()
    '冷色:白-蓝
    Private _coolPalette As Integer()

    ''' <summary>
    ''' Time of the last draw that got past the throttle; non-forced draws within 3 seconds of it
    ''' are skipped.
    ''' </summary>
    Private _lastTime As DateTime = DateTime.MinValue
    Private _modCounter As Integer = 0
    ''' <summary>
    ''' Forces the palettes to reload on the first draw attempt. It is cleared after that attempt
    ''' even if the attempt failed.
    ''' </summary>
    Private _first As Boolean = True

    ''' <summary>
    ''' Controller events may arrive on another thread, so this re-posts itself to the UI thread
    ''' before loadData touches the controls.
    ''' </summary>
    Public Sub filter_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EventHandler(AddressOf filter_Changed), sender, e)
            Exit Sub
        End If
        Me.loadData()
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread, then redraws from the list already loaded, subject to draw's
    ''' 3-second throttle.
    ''' </summary>
    Private Sub data_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EventHandler(AddressOf data_Changed), sender, e)
            Exit Sub
        End If
        Me.draw(False)
    End Sub

    ''' <summary>
    ''' Fetches the filtered list, updates the disc radius, then either draws everything (bypassing
    ''' the throttle) or blanks the pictures when the list is empty. The result of draw is not
    ''' propagated: only a missing controller gives a failure.
    ''' </summary>
    Private Function loadData() As HandleResult
        If _ShellController Is Nothing Then Return HandleResult.mFailResult

        _DataList = _ShellController.getFilterRunDataList()

        _gradientRadiu = mTank.mConfig.mInnerExtend.mShellTemViewRange * 5

        If _DataList IsNot Nothing AndAlso _DataList.Count > 0 Then
            draw(True)
        Else
            clearImage()
        End If
        Me.Refresh()
        Return HandleResult.mOKResult

    End Function

    ''' <summary>
    ''' Fills the six summary labels with the controller's statistics, converted to the user's
    ''' temperature unit by the unit manager.
    ''' </summary>
    Private Sub showSummary()
        xAvgTem.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mAvgTem, True)
        xMaxTem.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mMaxTem, True)
        xMinTem.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mMinTem, True)

        xMaxSubtractMin.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mMaxSubtractMinTem, True)
        xMaxSubtractAvg.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mMaxSubtractAvgTem, True)
        xAvgSubtractMin.Text = MyHub.mModuleMain.mUnitManager.formatTemperatureToUI(_ShellController.mAvgSubtractMinTem, True)
    End Sub

    ''' <summary>
    ''' Repaints black backgrounds and drops the colour overlays, which is what an empty point list
    ''' shows.
    ''' </summary>
    Private Sub clearImage()
        drawTopBack(Color.Black)
        drawBottomBack(Color.Black)
        drawWallBack(Color.Black)
        xPictureTop.Image = Nothing
        xPictureBottom.Image = Nothing
        xPictureWall.Image = Nothing
    End Sub
    ''' <summary>
    ''' Paints the roof background as a filled ellipse with a north marker: a line from the top
    ''' centre down to the middle, another to the right edge, and an "N" near the top right. The new
    ''' bitmap is assigned before the old one is disposed, so the picture box never holds a disposed
    ''' image.
    ''' </summary>
    Private Sub drawTopBack(ByVal pBaseColor As Color)
        Dim image As Bitmap = New Bitmap(xPictureTop.Width, xPictureTop.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim brush As SolidBrush = New SolidBrush(pBaseColor)
        drawGraphic.FillEllipse(brush, 0, 0, xPictureTop.Width, xPictureTop.Height)
        ' Width / 2 is a Double here; the implicit conversion to Integer rounds to nearest with
        ' ties to even, so a width of 201 gives 100.
        drawGraphic.DrawLine(Pens.Black, New Point(xPictureTop.Width / 2, 2), New Point(xPictureTop.Width / 2, xPictureTop.Height / 2))
        drawGraphic.DrawLine(Pens.Black, New Point(xPictureTop.Width / 2, 2), New Point(xPictureTop.Width - 10, 2))
        drawGraphic.DrawString("N", Me.Font, Brushes.Black, New PointF(xPictureTop.Width - 10, 0))
        brush.Dispose()
        drawGraphic.Dispose()
        Dim lOldBack As Image = xPictureTop.BackgroundImage
        xPictureTop.BackgroundImage = image
        If lOldBack IsNot Nothing Then lOldBack.Dispose()
    End Sub

    ''' <summary>
    ''' Same as drawTopBack, but the north marker is mirrored to the bottom edge to match the floor
    ''' points, which getCycleRect reflects through the centre.
    ''' </summary>
    Private Sub drawBottomBack(ByVal pBaseColor As Color)
        Dim image As Bitmap = New Bitmap(xPictureBottom.Width, xPictureBottom.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim brush As SolidBrush = New SolidBrush(pBaseColor)
        drawGraphic.FillEllipse(brush, 0, 0, xPictureBottom.Width, xPictureBottom.Height)
        drawGraphic.DrawLine(Pens.Black, New Point(xPictureBottom.Width / 2, xPictureBottom.Height - 2), New Point(xPictureBottom.Width / 2, xPictureBottom.Height - xPictureBottom.Height / 2))
        drawGraphic.DrawLine(Pens.Black, New Point(xPictureBottom.Width / 2, xPictureBottom.Height - 2), New Point(xPictureBottom.Width - 10, xPictureBottom.Height - 2))
        Dim textSize As SizeF = drawGraphic.MeasureString("N", Me.Font)
        ' MeasureString supplies the text height so the "N" sits just above the bottom edge
        ' instead of being cut off.
        drawGraphic.DrawString("N", Me.Font, Brushes.Black, New PointF(xPictureBottom.Width - 10, xPictureBottom.Height - textSize.Height))
        brush.Dispose()
        drawGraphic.Dispose()
        Dim lOldBack As Image = xPictureBottom.BackgroundImage
        xPictureBottom.BackgroundImage = image
        If lOldBack IsNot Nothing Then lOldBack.Dispose()
    End Sub

    ''' <summary>
    ''' The wall background is a plain filled rectangle, with no orientation marker.
    ''' </summary>
    Private Sub drawWallBack(ByVal pBaseColor As Color)
        Dim image As Bitmap = New Bitmap(xPictureWall.Width, xPictureWall.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim brush As SolidBrush = New SolidBrush(pBaseColor)
        drawGraphic.FillRectangle(brush, 0, 0, xPictureWall.Width, xPictureWall.Height)
        brush.Dispose()
        drawGraphic.Dispose()
        Dim lOldBack As Image = xPictureWall.BackgroundImage
        xPictureWall.BackgroundImage = image
        If lOldBack IsNot Nothing Then lOldBack.Dispose()
    End Sub

    ''' <summary>
    ''' Main render pass. It hides a stale tooltip, takes the shared lock (waiting at most 3 s),
    ''' applies the throttle, loads the palettes if needed, updates the summary, then paints roof,
    ''' wall and floor in turn. Each section draws its background and then either its overlay or no
    ''' overlay. The first failing step is reported to the message center and returned. Exceptions
    ''' are reported but still end in a success result.
    ''' </summary>
    Private Function draw(Optional ByVal pDrawAll As Boolean = False) As SuccessFailResult
        checkTip()
        If Monitor.TryEnter(_lockDraw, 3000) Then
            Try
                ' Example: after a draw at t = 0 s, a data change at t = 2 s returns DoNothing
                ' while a forced draw from loadData at t = 2 s proceeds.
                If DateTime.Now.Subtract(_lastTime).TotalSeconds < 3 AndAlso pDrawAll = False Then _
                    Return SuccessFailResult.mDoNothingResult
                ' Both the background colour and every point's blend depend on the average, so
                ' nothing is drawn without it.
                If _ShellController.mAvgTem Is Nothing Then Return SuccessFailResult.createFailResult("表皮温度无平均值")
                ' Stamped before drawing, so a draw that later fails still counts for the
                ' throttle.
                _lastTime = DateTime.Now

                _modCounter += 1
                If _modCounter > 3 Then _modCounter = 0
                Try
                    ' Palettes are cached across draws and reloaded only on the first pass or when
                    ' a field is still Nothing.
                    If _first OrElse _basePalette Is Nothing Then
                        _basePalette = ShellTemPalette.getOneOrNew
                    End If
                    If _first OrElse _hotPalette Is Nothing Then
                        Dim linfo As HandleInfoResult(Of Integer()) = Me.loadHotPalette()
                        If linfo.mResult <> EMHandleResult.handleOK Then
                            MyHub.mBase.mMessageCenter.addMessage(linfo.mInfo, EMMessageStatus.Wrong)
                            Return linfo.toSuccessFailResult
                        Else
                            _hotPalette = linfo.mValue
                        End If
                    End If
                    If _first OrElse _coolPalette Is Nothing Then
                        Dim linfo As HandleInfoResult(Of Integer()) = Me.loadCoolPalette()
                        If linfo.mResult <> EMHandleResult.handleOK Then
                            MyHub.mBase.mMessageCenter.addMessage(linfo.mInfo, EMMessageStatus.Wrong)
                            Return linfo.toSuccessFailResult
                        Else
                            _coolPalette = linfo.mValue
                        End If
                    End If

                    Me.showSummary()
                    Dim linfo2 As HandleInfoResult(Of Color) = _basePalette.getColorByTem(_ShellController.mAvgTem.Value)
                    Dim lBaseColor As Color
                    If linfo2.mResult = EMHandleResult.handleOK Then
                        lBaseColor = linfo2.mValue
                    Else
                        MyHub.mBase.mMessageCenter.addMessage("无法读取主调色板数据:" & linfo2.mInfo, EMMessageStatus.Wrong)
                        Return linfo2.toSuccessFailResult
                    End If
                    ' Background first so a mount with no points still shows the average colour,
                    ' with its overlay removed.
                    Me.drawTopBack(lBaseColor)
                    ' FindAll returns an empty list rather than Nothing when nothing matches, so
                    ' the Count test is what selects the empty case.
                    Dim ceilingData As List(Of ETConfigShellTemperature) = Me._DataList.FindAll(Function(p As ETConfigShellTemperature) p.fMount = EMTankMount.Ceiling)
                    If ceilingData Is Nothing OrElse ceilingData.Count = 0 Then
                        Me.xPictureTop.Image = Nothing
                    Else
                        Dim linfo As HandleResult = Me.drawTop(ceilingData)
                        If linfo.mResult <> EMHandleResult.handleOK Then
                            MyHub.mBase.mMessageCenter.addMessage("无法显示罐顶表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                            Return linfo.toSuccessFailResult
                        End If
                    End If

                    Me.drawWallBack(lBaseColor)
                    Dim wallData As List(Of ETConfigShellTemperature) = Me._DataList.FindAll(Function(p As ETConfigShellTemperature) p.fMount = EMTankMount.Wall)

                    If wallData Is Nothing OrElse wallData.Count = 0 Then
                        Me.xPictureWall.Image = Nothing
                    Else
                        Dim linfo As HandleResult = Me.drawWall(wallData)
                        If linfo.mResult <> EMHandleResult.handleOK Then
                            MyHub.mBase.mMessageCenter.addMessage("无法显示罐壁表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                            Return linfo.toSuccessFailResult
                        End If
                    End If

                    Me.drawBottomBack(lBaseColor)
                    Dim floorData As List(Of ETConfigShellTemperature) = Me._DataList.FindAll(Function(p As ETConfigShellTemperature) p.fMount = EMTankMount.Floor)
                    If floorData Is Nothing OrElse floorData.Count = 0 Then
                        Me.xPictureBottom.Image = Nothing
                    Else
                        Dim linfo As HandleResult = Me.drawBottom(floorData)
                        If linfo.mResult <> EMHandleResult.handleOK Then
                            MyHub.mBase.mMessageCenter.addMessage("无法显示罐底表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                            Return linfo.toSuccessFailResult
                        End If
                    End If
                Catch ex As Exception
                    ' This also catches failures from the per-mount helpers, such as a duplicate
                    ' hit rectangle, and reports them. The remaining mounts are left as they were.
                    MyHub.mBase.mMessageCenter.addMessage("无法显示表皮温度点图形:" & ex.Message, EMMessageStatus.Wrong)
                Finally
                    If _first Then
                        _first = False
                    End If
                End Try

                Return SuccessFailResult.mSuccessResult
            Finally
                ' Released in Finally so the early Return statements inside the Try cannot leave
                ' the shared lock held.
                Monitor.Exit(_lockDraw)
            End Try
        Else
            ' Another draw held the lock for more than 3 seconds; nothing is painted.
            Return SuccessFailResult.createFailResult("绘图锁超时")
        End If
    End Function

    ''' <summary>
    ''' Builds an alpha mask the size of the roof picture, clipped to the ellipse so discs near the
    ''' rim stop at the tank outline. Points without a temperature are skipped and so are not
    ''' clickable. A point that fails is reported while the others still draw. The mask is disposed
    ''' after colorize has copied it into a new overlay bitmap.
    ''' </summary>
    Private Function drawTop(ByVal pCeileingData As List(Of ETConfigShellTemperature)) As HandleResult
        If pCeileingData Is Nothing OrElse pCeileingData.Count = 0 Then Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "罐顶未配置温度点")
        Dim lDrawSize As Size = New Size(xPictureTop.Width, xPictureTop.Height)
        Dim image As Bitmap = New Bitmap(lDrawSize.Width, lDrawSize.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim lPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        lPath.AddEllipse(0, 0, lDrawSize.Width, lDrawSize.Height)
        drawGraphic.Clip = New Region(lPath)

        ' Cleared before drawing so hit rectangles from the previous layout cannot match the new
        ' picture.
        If _topPointDict Is Nothing Then
            _topPointDict = New Dictionary(Of Rectangle, ETConfigShellTemperature)
        Else
            _topPointDict.Clear()
        End If

        Dim hasDraw As Boolean = False
        For Each lPoint In pCeileingData
            If lPoint.fTemperature IsNot Nothing Then
                Dim linfo As HandleResult = Me.drawPointMask(lDrawSize, lPoint, drawGraphic, _topPointDict)
                If linfo.mResult <> EMHandleResult.handleOK Then
                    MyHub.mBase.mMessageCenter.addMessage("无法显示罐顶表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                Else
                    hasDraw = True
                End If
            End If

        Next
        ' When no point was drawn, colorize is skipped and the picture keeps its existing overlay.
        If hasDraw Then
            Me.colorize(image, xPictureTop)
        End If
        drawGraphic.Dispose()
        image.Dispose()
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Floor counterpart of drawTop, using the floor picture and its own hit map; getCycleRect
    ''' places these points reflected through the centre.
    ''' </summary>
    Private Function drawBottom(ByVal pFloorData As List(Of ETConfigShellTemperature)) As HandleResult
        If pFloorData Is Nothing OrElse pFloorData.Count = 0 Then Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "罐底未配置温度点")
        Dim lDrawSize As Size = New Size(xPictureBottom.Width, xPictureBottom.Height)
        Dim image As Bitmap = New Bitmap(lDrawSize.Width, lDrawSize.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim lPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        lPath.AddEllipse(0, 0, lDrawSize.Width, lDrawSize.Height)
        drawGraphic.Clip = New Region(lPath)

        If _BottomPointDict Is Nothing Then
            _BottomPointDict = New Dictionary(Of Rectangle, ETConfigShellTemperature)
        Else
            _BottomPointDict.Clear()
        End If

        Dim hasDraw As Boolean = False
        For Each lPoint In pFloorData
            If lPoint.fTemperature IsNot Nothing Then
                Dim linfo As HandleResult = Me.drawPointMask(lDrawSize, lPoint, drawGraphic, _BottomPointDict)
                If linfo.mResult <> EMHandleResult.handleOK Then
                    MyHub.mBase.mMessageCenter.addMessage("无法显示罐底表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                Else
                    hasDraw = True
                End If
            End If

        Next
        If hasDraw Then
            Me.colorize(image, xPictureBottom)
        End If
        drawGraphic.Dispose()
        image.Dispose()
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Wall counterpart of drawTop. The clip is the full rectangle, and positions come from angle
    ''' and height through getWallRect.
    ''' </summary>
    Private Function drawWall(ByVal pWallData As List(Of ETConfigShellTemperature)) As HandleResult
        If pWallData Is Nothing OrElse pWallData.Count = 0 Then Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "罐壁未配置温度点")
        Dim lDrawSize As Size = New Size(xPictureWall.Width, xPictureWall.Height)
        Dim image As Bitmap = New Bitmap(lDrawSize.Width, lDrawSize.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim drawGraphic As Graphics = Graphics.FromImage(image)
        Dim lPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        lPath.AddRectangle(New Rectangle(0, 0, lDrawSize.Width, lDrawSize.Height))
        drawGraphic.Clip = New Region(lPath)
        If _wallPointDict Is Nothing Then
            _wallPointDict = New Dictionary(Of Rectangle, ETConfigShellTemperature)
        Else
            _wallPointDict.Clear()
        End If

        Dim hasDraw As Boolean = False
        For Each lPoint In pWallData
            If lPoint.fTemperature IsNot Nothing Then
                Dim linfo As HandleResult = Me.drawPointMask(lDrawSize, lPoint, drawGraphic, _wallPointDict)
                If linfo.mResult <> EMHandleResult.handleOK Then
                    MyHub.mBase.mMessageCenter.addMessage("无法显示罐壁表皮温度点图形:" & linfo.mInfo, EMMessageStatus.Wrong)
                Else
                    hasDraw = True
                End If
            End If

        Next
        If hasDraw Then
            Me.colorize(image, xPictureWall)
        End If
        drawGraphic.Dispose()
        image.Dispose()
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Computes the point's disc rectangle, records its hit rectangle, and fills the disc with a
    ''' radial brush whose colours come from getColorBlend. The hit rectangle is added before the
    ''' blend is checked, so a point whose blend fails is still clickable.
    ''' </summary>
    Private Function drawPointMask(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature, ByVal pGraphic As Graphics, ByVal pPointRectDict As Dictionary(Of Rectangle, ETConfigShellTemperature)) As HandleResult
        Dim lPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        Dim linfo As HandleInfoResult(Of Rectangle) = Me.getRect(pDrawSize, pST)
        If linfo.mResult <> EMHandleResult.handleOK Then
            Return HandleResult.createNotOKResult(linfo.mResult, linfo.mInfo)
        Else
            Dim lRect As Rectangle = linfo.mValue
            lPath.AddEllipse(lRect)
            ' Shrinks by a quarter of the size on each side. A 50 x 50 disc gives -50 \ 4 = -12,
            ' so the hit area is the central 26 x 26. Two points that land on the same rectangle
            ' make Add throw.
            pPointRectDict.Add(Rectangle.Inflate(lRect, (-1 * lRect.Width) \ 4, (-1 * lRect.Height) \ 4), pST)
            ' The gradient centre defaults to the centre of the disc path, so blend position 1.0
            ' is the middle of the disc.
            Dim lPathGradientBrush As Drawing2D.PathGradientBrush = New Drawing2D.PathGradientBrush(lPath)
            Dim linfo2 As HandleInfoResult(Of Drawing2D.ColorBlend) = Me.getColorBlend(pST)
            If linfo2.mResult <> EMHandleResult.handleOK Then
                Return HandleResult.createNotOKResult(linfo2.mResult, linfo2.mInfo)
            Else
                lPathGradientBrush.InterpolationColors = linfo2.mValue
            End If

            ' Overlapping discs composite over each other on the ARGB mask, so a pixel can carry
            ' both red and blue; colorize relies on this.
            pGraphic.FillEllipse(lPathGradientBrush, lRect)
            Return HandleResult.mOKResult
        End If
    End Function

    ''' <summary>
    ''' Turns the mask into the visible overlay pixel by pixel. Transparent pixels stay transparent.
    ''' The palette index is the inverted alpha (Not on a Byte), so alpha 255 at a disc centre reads
    ''' entry 0 and alpha 55 reads entry 200. Blue picks the cool palette, red the hot one, and both
    ''' average the two.
    ''' </summary>
    Private Function colorize(ByVal pMask As Bitmap, ByVal pPictureBox As PictureBox) As HandleResult
        Dim lFinal As Bitmap = New Bitmap(pMask.Width, pMask.Height, Imaging.PixelFormat.Format32bppArgb)
        For y As Integer = 0 To pMask.Height - 1
            For x As Integer = 0 To pMask.Width - 1
                Dim pixel As Color = pMask.GetPixel(x, y)
                If pixel.A <> 0 Then
                    Dim lIndex As Byte = Not pixel.A
                    Dim lPixelColor As Color
                    If pixel.R > 0 AndAlso pixel.B > 0 Then
                        Dim lHot As Color = Color.FromArgb(_hotPalette(lIndex))
                        Dim lCool As Color = Color.FromArgb(_coolPalette(lIndex))
                        lPixelColor = blendTwoColor(lHot, lCool)
                    ElseIf pixel.B > 0 Then
                        lPixelColor = Color.FromArgb(_coolPalette(lIndex))
                    Else
                        lPixelColor = Color.FromArgb(_hotPalette(lIndex))
                    End If
                    lFinal.SetPixel(x, y, lPixelColor)
                End If
            Next
        Next
        ' Swaps the overlay first and disposes the previous bitmap afterwards, so the picture box
        ' never paints a disposed image.
        Dim lOldImage As Image = pPictureBox.Image
        pPictureBox.Image = lFinal
        If lOldImage IsNot Nothing Then lOldImage.Dispose()
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Averages two colours channel by channel, ignoring a fully transparent side. Example: opaque
    ''' red and opaque blue give (255, 128, 0, 128), because 127.5 rounds to even 128.
    ''' </summary>
    Private Function blendTwoColor(ByVal pColor1 As Color, ByVal pColor2 As Color) As Color
        If pColor1.A = 0 AndAlso pColor2.A = 0 Then Return pColor1
        If pColor1.A = 0 Then Return pColor2
        If pColor2.A = 0 Then Return pColor1
        Return Color.FromArgb(CInt((CInt(pColor1.A) + CInt(pColor2.A)) / 2), Convert.ToByte((CInt(pColor1.R) + CInt(pColor2.R)) / 2.0), CInt((CInt(pColor1.G) + CInt(pColor2.G)) / 2.0), CInt((CInt(pColor1.B) + CInt(pColor2.B)) / 2.0))
    End Function

    ''' <summary>
    ''' Scales the deviation from the average onto 0-255 across the tank's configured temperature
    ''' span, capped at 255. Above average gives red and at or below gives blue. Example: span
    ''' 0-100, average 50, point 60 gives 2.55 x 10 = 25.5, rounded to 26. The blend is a
    ''' transparent edge, that alpha at _brushStop and opaque at the centre.
    ''' </summary>
    Private Function getColorBlend(ByVal pST As ETConfigShellTemperature) As HandleInfoResult(Of ColorBlend)
        ' The span is a divisor in the alpha formula, so it must be positive.
        If mTank.mConfig.fMaxTemperature <= mTank.mConfig.fMinTemperature Then Return HandleInfoResult(Of ColorBlend).createNotOKResult(EMHandleResult.handleFail, "罐的最大温度不能小于或等于最小温度")
        If _ShellController.mAvgTem Is Nothing Then Return HandleInfoResult(Of ColorBlend).createNotOKResult(EMHandleResult.handleFail, "缺失表皮温度平均值")
        Dim deltaValue As Double? = pST.fTemperature - _ShellController.mAvgTem
        ' Callers pass only points whose temperature is set, so the difference has a value here.
        Dim dv As Double = deltaValue.Value
        '颜色透明度, 0到255之间，越接近当前温度，值越小，越普编，越接近0，越透明
        Dim alpha As Integer = Convert.ToInt32((255 / (mTank.mConfig.fMaxTemperature - mTank.mConfig.fMinTemperature)) * Math.Abs(dv))
        alpha = Math.Min(255, alpha)
        Dim lColorBlend As ColorBlend = New ColorBlend(3)
        lColorBlend.Positions = New Single() {0.0F, _brushStop, 1.0F}
        If dv > 0 Then
            lColorBlend.Colors = New Color() {Color.FromArgb(0, Color.White), Color.FromArgb(alpha, Color.Red), Color.FromArgb(255, Color.Red)}
        Else
            lColorBlend.Colors = New Color() {Color.FromArgb(0, Color.White), Color.FromArgb(alpha, Color.Blue), Color.FromArgb(255, Color.Blue)}
        End If

        Return HandleInfoResult(Of ColorBlend).createOKResult(lColorBlend)

    End Function

    ''' <summary>
    ''' Dispatches on the mount: roof and floor use polar placement (the floor reflected), and the
    ''' wall uses angle and height. Any exception during the calculation becomes a failure result,
    ''' so one bad point does not abort the caller.
    ''' </summary>
    Private Function getRect(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature) As HandleInfoResult(Of Rectangle)
        Try
            Select Case pST.fMount
                Case EMTankMount.Ceiling
                    '判断顺时针还是逆时针，罐外面看
                    '顺时针为正
                    Return Me.getCycleRect(pDrawSize, pST, False).getSelf
                Case EMTankMount.Wall
                    Return Me.getWallRect(pDrawSize, pST)
                Case EMTankMount.Floor
                    Return Me.getCycleRect(pDrawSize, pST, True).getSelf
                Case Else
                    Return HandleInfoResult(Of Rectangle).createNotOKResult(EMHandleResult.handleFail, "温度点没有匹配的罐安装位置")
            End Select
        Catch ex As Exception
            Return HandleInfoResult(Of Rectangle).createNotOKResult(EMHandleResult.handleFail, "计算温度点位置出错：" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Converts the point's radius to pixels and places it at its angle around the picture centre.
    ''' Without reversing, x = cx + r cos and y = cy - r sin; reversing negates both offsets,
    ''' reflecting the point through the centre. Example: 200 x 200, r = 50 px, angle 90 gives (100,
    ''' 50) on the roof and (100, 150) on the floor.
    ''' </summary>
    Private Function getCycleRect(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature, ByVal pReverse As Boolean) As HandleInfoResult(Of Rectangle)
        Dim linfo As HandleInfoResult(Of Integer) = Me.getPixelRadiu(pDrawSize, pST)
        If linfo.mResult <> EMHandleResult.handleOK Then
            Return HandleInfoResult(Of Rectangle).createNotOKResult(linfo.mResult, linfo.mInfo)
        Else
            Dim lPixelRadiu As Integer = linfo.mValue
            Dim lCenterX As Integer = pDrawSize.Width \ 2
            Dim lCenterY As Integer = pDrawSize.Height \ 2
            Dim lLeft As Integer
            Dim lTop As Integer
            If pReverse Then
                lLeft = Convert.ToInt32(lCenterX - lPixelRadiu * Math.Cos(pST.fAngle * Math.PI / 180))
                lTop = Convert.ToInt32(lCenterY + lPixelRadiu * Math.Sin(pST.fAngle * Math.PI / 180))
            Else
                lLeft = Convert.ToInt32(lCenterX + lPixelRadiu * Math.Cos(pST.fAngle * Math.PI / 180))
                lTop = Convert.ToInt32(lCenterY - lPixelRadiu * Math.Sin(pST.fAngle * Math.PI / 180))
            End If
            ' The disc is a square of twice _gradientRadiu centred on the computed point.
            Dim lRect As Rectangle = New Rectangle(lLeft - Me._gradientRadiu, lTop - Me._gradientRadiu, _gradientRadiu * 2, _gradientRadiu * 2)
            Return HandleInfoResult(Of Rectangle).createOKResult(lRect)
        End If
    End Function

    ''' <summary>
    ''' Unrolls the wall, using 5 px less than the width as the circumference. Angle 0 maps to a
    ''' quarter of that width, angles up to 90 move left of it, and larger angles count back from
    ''' the right edge. Example with width 405: 0 gives 100, 45 gives 50, 90 gives 405, 180 gives
    ''' 305 and 270 gives 205.
    ''' </summary>
    Private Function getWallRect(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature) As HandleInfoResult(Of Rectangle)

        Dim lAngle As Double? = pST.fAngle
        If lAngle Is Nothing Then
            Return HandleInfoResult(Of Rectangle).createNotOKResult(EMHandleResult.handleFail, "罐壁温度点没有角度信息，无法计算位置")
        End If


        Dim lviewWidth As Size = New Size(pDrawSize.Width - 5, pDrawSize.Height)
        Dim lPix As Double = lviewWidth.Width * (pST.fAngle / 360.0R)
        Dim deltaLeft As Double = lPix - (lviewWidth.Width / 4)
        Dim lLeft As Integer
        If deltaLeft < 0 Then
            lLeft = Convert.ToInt32(Math.Abs(deltaLeft))
        Else
            lLeft = Convert.ToInt32(pDrawSize.Width - deltaLeft)
        End If

        Dim linfo As HandleInfoResult(Of Integer) = Me.getPixelHeight(pDrawSize, pST)
        If linfo.mResult <> EMHandleResult.handleOK Then
            Return HandleInfoResult(Of Rectangle).createNotOKResult(linfo.mResult, linfo.mInfo)
        Else
            Dim lPixelHeight As Integer = linfo.mValue
            ' Heights are measured from the tank bottom, so they are subtracted from the picture
            ' height. Example: 200 px picture, tank height 20, point at 5 gives 50 px and a top of
            ' 150.
            Dim lTop As Integer = pDrawSize.Height - lPixelHeight
            Dim lRect As Rectangle = New Rectangle(lLeft - Me._gradientRadiu, lTop - Me._gradientRadiu, _gradientRadiu * 2, _gradientRadiu * 2)
            Return HandleInfoResult(Of Rectangle).createOKResult(lRect)
        End If
    End Function

    ''' <summary>
    ''' Scales the point's radius by picture width per unit of roof or floor diameter. Example:
    ''' width 200, diameter 40, radius 10 gives 50 px from the centre.
    ''' </summary>
    Private Function getPixelRadiu(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature) As HandleInfoResult(Of Integer)
        If pST.fRadius Is Nothing Then Return HandleInfoResult(Of Integer).createNotOKResult(EMHandleResult.handleFail, "温度点没有半径数据")
        Dim lTankdiametor As Integer
        If pST.fMount = EMTankMount.Ceiling Then
            lTankdiametor = _Tank.mConfig.mInnerExtend.mTopDiameter.Value
            If lTankdiametor = 0 Then Return HandleInfoResult(Of Integer).createNotOKResult(EMHandleResult.handleFail, "没有罐顶直径数据")
        ElseIf pST.fMount = EMTankMount.Floor Then
            lTankdiametor = _Tank.mConfig.mInnerExtend.mBottomDiameter.Value
            If lTankdiametor = 0 Then Return HandleInfoResult(Of Integer).createNotOKResult(EMHandleResult.handleFail, "没有罐底直径数据")
        End If
        Dim lPix As Integer = Convert.ToInt32((pDrawSize.Width / lTankdiametor) * pST.fRadius.Value)
        Return HandleInfoResult(Of Integer).createOKResult(lPix)
    End Function

    ''' <summary>
    ''' Requires a positive point height. The tank height is rounded to an Integer before it is used
    ''' as the divisor for picture height per unit of height.
    ''' </summary>
    Private Function getPixelHeight(ByVal pDrawSize As Size, ByVal pST As ETConfigShellTemperature) As HandleInfoResult(Of Integer)
        If pST.fHeight.GetValueOrDefault(0) <= 0 Then Return HandleInfoResult(Of Integer).createNotOKResult(EMHandleResult.handleFail, "温度点没有高度数据")
        Dim lTankHeight As Integer
        If pST.fMount = EMTankMount.Wall Then
            lTankHeight = Convert.ToInt32(_Tank.mConfig.fHeight)
            If lTankHeight = 0 Then Return HandleInfoResult(Of Integer).createNotOKResult(EMHandleResult.handleFail, "没有罐高数据")
        End If

        Dim lPix As Integer = Convert.ToInt32((pDrawSize.Height / lTankHeight) * pST.fHeight.Value)


        Return HandleInfoResult(Of Integer).createOKResult(lPix)
    End Function

    ''' <summary>
    ''' Reads the first 256 pixels of the top row of a palette strip as ARGB integers, falling back
    ''' to a second file. The strip must be at least 256 px wide. Using releases the file after
    ''' reading.
    ''' </summary>
    Private Function loadHotPalette() As HandleInfoResult(Of Integer())
        Dim lHotPath As String = My.Application.Info.DirectoryPath & "\Images\Palettes\hot1.png"
        If Not IO.File.Exists(lHotPath) Then lHotPath = My.Application.Info.DirectoryPath & "\Images\Palettes\hot2.png"
        If Not IO.File.Exists(lHotPath) Then Return HandleInfoResult(Of Integer()).createNotOKResult(EMHandleResult.handleFail, "调色板文件丢失:" & lHotPath)
        Dim pallete(0 To 255) As Integer
        Using bitimage As Bitmap = New Bitmap(lHotPath)
            For i As Integer = 0 To pallete.Count - 1
                pallete(i) = bitimage.GetPixel(i, 0).ToArgb
            Next
        End Using
        ' Entry 255 is forced to 0, which is transparent black.
        pallete(pallete.Count - 1) = 0
        Return HandleInfoResult(Of Integer()).createOKResult(pallete)
    End Function

    ''' <summary>
    ''' Same as loadHotPalette but with a single cool palette file and no fallback.
    ''' </summary>
    Private Function loadCoolPalette() As HandleInfoResult(Of Integer())
        Dim lCoolPath As String = My.Application.Info.DirectoryPath & "\Images\Palettes\cool1.png"
        If Not IO.File.Exists(lCoolPath) Then Return HandleInfoResult(Of Integer()).createNotOKResult(EMHandleResult.handleFail, "调色板文件丢失:" & lCoolPath)
        Dim pallete(0 To 255) As Integer

        Using bitimage As Bitmap = New Bitmap(lCoolPath)
            For i As Integer = 0 To pallete.Count - 1
                pallete(i) = bitimage.GetPixel(i, 0).ToArgb
            Next
        End Using
        pallete(pallete.Count - 1) = 0
        Return HandleInfoResult(Of Integer()).createOKResult(pallete)
    End Function

    ''' <summary>
    ''' Subscribes to the controller's change and filter events. run calls it each time, and
    ''' breakEvent removes one subscription per event per call.
    ''' </summary>
    Public Sub bindEvent()
        If _ShellController IsNot Nothing Then
            AddHandler _ShellController.eChanged, AddressOf data_Changed
            AddHandler _ShellController.eFilterChanged, AddressOf filter_Changed
        End If
    End Sub

    Public Sub breakEvent()
        If _ShellController IsNot Nothing Then
            RemoveHandler _ShellController.eChanged, AddressOf data_Changed
            RemoveHandler _ShellController.eFilterChanged, AddressOf filter_Changed
        End If
    End Sub

    ''' <summary>
    ''' Unhooks the controller and drops the data, roof hit map, controller and tank references so
    ''' this control no longer holds onto them.
    ''' </summary>
    Public Sub disposeMe()
        If _DataList IsNot Nothing AndAlso _DataList.Count > 0 Then _DataList.Clear()
        If _topPointDict IsNot Nothing AndAlso _topPointDict.Count > 0 Then _topPointDict.Clear()
        _topPointDict = Nothing
        Me.breakEvent()
        _DataList = Nothing
        _ShellController = Nothing
        _Tank = Nothing

    End Sub


#Region "IUCRun"
    ''' <summary>
    ''' Set by the Load handler; the mTank setter starts run only when this is true.
    ''' </summary>
    Public Property mLoaded As Boolean
    Public Property mHalt As Boolean

    ''' <summary>
    ''' Binds events before loading, so changes raised after the load are also received, then
    ''' repaints.
    ''' </summary>
    Public Sub run()
        Me.bindEvent()
        Me.loadData()
        Me.Refresh()
    End Sub
#End Region

    Private Sub UCShellTemperatureImageView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.disposeMe()
    End Sub

    Private Sub UCShellTemperatureImageView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Exit Sub
        Me.mLoaded = True
    End Sub

    ''' <summary>
    ''' Click carries no coordinates, so the screen cursor position is converted to the picture's
    ''' client space. Every hit rectangle containing it raises the event, so overlapping points
    ''' raise one event each.
    ''' </summary>
    Private Sub xPictureTop_Click(sender As Object, e As EventArgs) Handles xPictureTop.Click
        If _topPointDict IsNot Nothing AndAlso _topPointDict.Count > 0 Then
            Dim lPoint As Point = xPictureTop.PointToClient(Control.MousePosition)
            For Each lRect As Rectangle In _topPointDict.Keys
                If lRect.Contains(lPoint) Then
                    Me.raiseEventTemPointClick(_topPointDict(lRect))
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' eTemPointClickEvent is the delegate field that VB generates for the event; it is Nothing
    ''' while no handler is attached.
    ''' </summary>
    Public Sub raiseEventTemPointClick(ByVal pTS As ETConfigShellTemperature)
        If Me.eTemPointClickEvent IsNot Nothing Then
            RaiseEvent eTemPointClick(Me, New ShellTemEventArgs(pTS))
        End If
    End Sub

    ''' <summary>
    ''' Wall counterpart of the roof click handler.
    ''' </summary>
    Private Sub xPictureWall_Click(sender As Object, e As EventArgs) Handles xPictureWall.Click
        If _wallPointDict IsNot Nothing AndAlso _wallPointDict.Count > 0 Then
            Dim lPoint As Point = xPictureWall.PointToClient(Control.MousePosition)
            For Each lRect As Rectangle In _wallPointDict.Keys
                If lRect.Contains(lPoint) Then
                    Me.raiseEventTemPointClick(_wallPointDict(lRect))
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Floor counterpart of the roof click handler.
    ''' </summary>
    Private Sub xPictureBottom_Click(sender As Object, e As EventArgs) Handles xPictureBottom.Click
        If _BottomPointDict IsNot Nothing AndAlso _BottomPointDict.Count > 0 Then
            Dim lPoint As Point = xPictureBottom.PointToClient(Control.MousePosition)
            For Each lRect As Rectangle In _BottomPointDict.Keys
                If lRect.Contains(lPoint) Then
                    Me.raiseEventTemPointClick(_BottomPointDict(lRect))
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' The last tooltip rectangle and text; showTip uses them to avoid moving the label again while
    ''' the cursor stays on the same point.
    ''' </summary>
    Private _oldRect As Rectangle
    Private _oldContent As String
    ''' <summary>
    ''' Bound to MouseMove, so it runs on every movement. The first hit rectangle containing the
    ''' cursor shows the point's raw temperature (via CStr) and a hand cursor. With no match, the
    ''' tip is hidden and the cursor reset, but only when the map has entries.
    ''' </summary>
    Private Sub xPictureTop_MouseEnter(sender As Object, e As MouseEventArgs) Handles xPictureTop.MouseMove
        If _topPointDict IsNot Nothing AndAlso _topPointDict.Count > 0 Then
            For Each lRect As Rectangle In _topPointDict.Keys
                If lRect.Contains(e.Location) Then
                    Me.xPictureTop.Cursor = Cursors.Hand
                    Dim lSD As ETConfigShellTemperature = _topPointDict(lRect)
                    If lSD.fTemperature IsNot Nothing Then
                        Me.showTip(Me.xPictureTop, lRect, CStr(lSD.fTemperature.Value))
                    End If
                    Exit Sub
                End If
            Next
            xPictureTop.Cursor = Cursors.Default
            Me.hideTip()
        End If
    End Sub

    ''' <summary>
    ''' Anchors the label at the hit rectangle's bottom-right, shifted by the picture box's location
    ''' into this control's coordinates. It then nudges the label 5 px at a time until it fits the
    ''' client area. Example: label right edge at 440 in a 400 px wide control takes 8 steps left.
    ''' </summary>
    Private Sub showTip(ByVal pShowControl As Control, ByVal pRect As Rectangle, ByVal pContent As String)
        If String.IsNullOrEmpty(pContent) Then
            Me.hideTip()
            Exit Sub
        End If

        If xLabTip.Visible AndAlso _oldRect.Equals(pRect) AndAlso pContent.Equals(_oldContent) Then Return
        Dim lPoint As Point = New Point(pRect.Right, pRect.Bottom)
        lPoint.Offset(pShowControl.Location)

        Dim lShowTipRect As Rectangle = New Rectangle(lPoint, xLabTip.Size)
        While Not Me.ClientRectangle.Contains(lShowTipRect)
            If lShowTipRect.Left < 0 Then
                lShowTipRect.Offset(5, 0)
            ElseIf lShowTipRect.Right > Me.ClientRectangle.Right Then
                lShowTipRect.Offset(-5, 0)
            End If
            If lShowTipRect.Top < 0 Then
                lShowTipRect.Offset(0, 5)
            ElseIf lShowTipRect.Bottom > Me.ClientRectangle.Bottom Then
                lShowTipRect.Offset(0, -5)
            End If
        End While
        xLabTip.Visible = True
        xLabTip.Text = pContent
        xLabTip.Location = lShowTipRect.Location
        _oldRect = pRect
        _oldContent = pContent
        ' Stamped so checkTip can hide a tip left visible for a long time.
        _lastTipTime = DateTime.Now

    End Sub

    ''' <summary>
    ''' Resetting _oldRect makes the next showTip for the same point reposition the label.
    ''' </summary>
    Private Sub hideTip()
        xLabTip.Visible = False
        Me.xLabTip.Text = String.Empty
        xLabTip.Location = New Point(0, 0)
        _oldRect = Nothing

    End Sub
    Private _lastTipTime As DateTime = DateTime.MinValue

    ''' <summary>
    ''' Called at the start of each draw: a tip shown more than 30 seconds ago is hidden, so tips
    ''' only expire when a redraw is attempted.
    ''' </summary>
    Private Sub checkTip()
        If xLabTip.Visible Then
            If DateTime.Now.Subtract(_lastTipTime).TotalSeconds > 30 Then
                hideTip()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wall counterpart of the roof hover handler, using the wall hit map.
    ''' </summary>
    Private Sub xPictureWall_MouseMove(sender As Object, e As MouseEventArgs) Handles xPictureWall.MouseMove
        If _wallPointDict IsNot Nothing AndAlso _wallPointDict.Count > 0 Then
            For Each lRect As Rectangle In _wallPointDict.Keys
                If lRect.Contains(e.Location) Then
                    Me.xPictureWall.Cursor = Cursors.Hand
                    Dim lSD As ETConfigShellTemperature = _wallPointDict(lRect)
                    If lSD.fTemperature IsNot Nothing Then
                        Me.showTip(Me.xPictureWall, lRect, CStr(lSD.fTemperature.Value))
                    End If
                    Exit Sub
                End If
            Next
            hideTip()
            xPictureWall.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Floor counterpart of the roof hover handler, using the floor hit map.
    ''' </summary>
    Private Sub xPictureBottom_MouseMove(sender As Object, e As MouseEventArgs) Handles xPictureBottom.MouseMove
        If _BottomPointDict IsNot Nothing AndAlso _BottomPointDict.Count > 0 Then
            For Each lRect As Rectangle In _BottomPointDict.Keys
                If lRect.Contains(e.Location) Then
                    Me.xPictureBottom.Cursor = Cursors.Hand
                    Dim lSD As ETConfigShellTemperature = _BottomPointDict(lRect)
                    If lSD.fTemperature IsNot Nothing Then
                        Me.showTip(Me.xPictureBottom, lRect, CStr(lSD.fTemperature.Value))
                    End If
                    Exit Sub
                End If
            Next
            hideTip()
            xPictureBottom.Cursor = Cursors.Default
        End If
    End Sub
End Class
