' Keeps the plugin's export settings: two service URLs, a minute interval and a disable flag. Each
' field maps to a key of the same name at GradeEnum._3 in the PropertyBase store. load reads all
' four with fallback values, and save writes all four and then calls saveToDB.
Imports DBReg

Public Class MyProperty : Inherits PropertyBase

    Public mRealExportURL As String
    Public mRealIntervalMinute As Integer = 15

    Public mDailyExportURL As String
    Public mExporDisable As Boolean

    ''' <summary>
    ''' The plug-in's settings group, read at once.
    ''' </summary>
    Public Overrides Sub init()
        ' mPropertyClass is assigned before load, so the reads below run with it already set.
        mPropertyClass = New Guid("{6C0E2B1D-8F4A-4E37-9B52-3D7A1F90C4E8}")
        load()
    End Sub

    Public Overrides Sub load()
        With Me
            mRealExportURL = .getValue("mRealExportURL", "http://203.0.113.26:8080/myservcices/servicebeanPort?wsdl", GradeEnum._3)
            ' The field initializer 15 matches the value passed here.
            mRealIntervalMinute = .getValue("mRealIntervalMinute", 15, GradeEnum._3)

            mDailyExportURL = .getValue("mDailyExportURL", "http://203.0.113.26:8080/myservcices/servicebeanPort?wsdl", GradeEnum._3)
            ' A True fallback leaves export disabled until the user turns the FrmMenu switch on.
            mExporDisable = .getValue("mExporDisable", True, GradeEnum._3)
        End With
    End Sub

    Public Overrides Sub save()
        With Me
            .setValue("mRealExportURL", mRealExportURL, GradeEnum._3)
            .setValue("mRealIntervalMinute", mRealIntervalMinute, GradeEnum._3)

            .setValue("mDailyExportURL", mDailyExportURL, GradeEnum._3)
            .setValue("mExporDisable", mExporDisable, GradeEnum._3)

            ' All four values are set first, then a single saveToDB call follows.
            .saveToDB()
        End With
    End Sub
End Class
