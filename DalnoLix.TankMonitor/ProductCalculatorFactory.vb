' Picks which ProductCalculator subclass to build for a tank from its product class, and passes
' the tank and the pCreateForCalculator flag to the chosen constructor. Refined and vegetable oil
' share OilCalculator, which, like CrudeOilCalculator, also receives the product class.
Imports DalnoLix.ShareModuleV201

Public Class ProductCalculatorFactory

	Public Shared Function createCalculator(ByVal pTank As TankBase, ByVal pProductClass As DalnoLix.ShareModule.EnumProductClass, Optional ByVal pCreateForCalculator As Boolean = False) As ProductCalculator
		Dim mCalculator As ProductCalculator

		Select Case pProductClass

			Case DalnoLix.ShareModule.EnumProductClass.ChemicalAndFattyAcid
				' Chemicals split on the tank config: fCalcByDCF False selects the VCF calculator
				' and True selects the DCF one.
				If pTank.mConfig.fCalcByDCF = False Then
					mCalculator = New ChemicalForVCFProductCalculator(pTank, pCreateForCalculator)
				Else
					mCalculator = New ChemicalDCFProductCalculator(pTank, pCreateForCalculator)
				End If

			Case DalnoLix.ShareModule.EnumProductClass.RefinedOil, DalnoLix.ShareModule.EnumProductClass.VegetableOil
				mCalculator = New OilCalculator(pTank, pProductClass, pCreateForCalculator)

			Case DalnoLix.ShareModule.EnumProductClass.CrudeOil
				mCalculator = New CrudeOilCalculator(pTank, pProductClass, pCreateForCalculator)

			Case DalnoLix.ShareModule.EnumProductClass.LPG
				mCalculator = New LPGCalculator(pTank, pCreateForCalculator)

			Case DalnoLix.ShareModule.EnumProductClass.LNG
				mCalculator = New LNGCalculator(pTank, pCreateForCalculator)

			Case DalnoLix.ShareModule.EnumProductClass.Asphalt
				mCalculator = New PitchCalculator(pTank, pCreateForCalculator)

			' Any unlisted class falls back to the base ProductCalculator, so mCalculator is
			' always assigned before it is returned.
			Case Else	'Other
				mCalculator = New ProductCalculator(pTank, pCreateForCalculator)
		End Select

		Return mCalculator

	End Function
End Class
