' Pads a calculator's extended gauge data array to one slot per EMExtendAnalysis value, keeping
' the values already there.
Imports DalnoLix.Base
Imports DalnoLix.Entity

''' <summary>
''' 储罐数据分析器
''' </summary>
Public Class TankDataAnalysis
    Inherits DisposeBase

    ''' <summary>
    ''' 扩展数据分析器结果
    ''' </summary>
    ''' <param name="pTank"></param>
    ''' <param name="pCalculator"></param>
    ''' <remarks>
    ''' 扩展数据分析器必须附加在TankDataAnalysis上,并实现pCalculator.ExtendAnalysis
    ''' </remarks>
    Protected Overridable Sub CallExtendDataAnalysis(pTank As TankInterface, pCalculator As TankDataAnalysis)
        If pTank Is Nothing OrElse pCalculator Is Nothing OrElse pCalculator.mTankProductType.mExtendedGaugeData Is Nothing Then Exit Sub
        ' Grows the array by one zero slot per pass: length 2 with five enum values gets zeros at
        ' indexes 2, 3 and 4. An array already long enough, or any Nothing argument, is left as it
        ' is.
        While pCalculator.mTankProductType.mExtendedGaugeData.Length < System.Enum.GetValues(GetType(EMExtendAnalysis)).Length
            Dim i = pCalculator.mTankProductType.mExtendedGaugeData.Length
            ReDim Preserve pCalculator.mTankProductType.mExtendedGaugeData(i)
            pCalculator.mTankProductType.mExtendedGaugeData(i) = 0
        End While
    End Sub

End Class
