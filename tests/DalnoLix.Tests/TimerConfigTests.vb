''' <summary>
''' The schedule dialog, as the backup form opens it.
''' </summary>
<Collection("Base")>
Public Class TimerConfigTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    ''' <summary>
    ''' A dated schedule this year on the 31st: both are offered and saved.
    ''' </summary>
    <Fact>
    Public Sub DateThisYearOnThe31stIsSet()
        Dim lYear As String = Date.Now.Year.ToString("0000")
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lDialog As New DlgTimerConfig
            drive(Of DlgTimerConfig)(Sub() lDialog.ShowDialog(),
                Sub(pDialog)
                    ctl(Of TabControl)(pDialog, "TabControl1").SelectedIndex = 1
                    For Each lPick In {Tuple.Create("xYear2", lYear), Tuple.Create("xMonth2", "12"), Tuple.Create("xDay2", "31"), Tuple.Create("xHour2", "02")}
                        ctl(Of ComboBox)(pDialog, lPick.Item1).SelectedItem = lPick.Item2
                    Next
                    click(ctl(Of Button)(pDialog, "xOK"))
                End Sub)
            Assert.Equal(DialogResult.OK, lDialog.DialogResult)
            Assert.Equal("D" & lYear & "年12月31日02时00分00秒", lDialog.mTimerInfo)
        End Using
        Assert.Empty(lMessages)
    End Sub
End Class
