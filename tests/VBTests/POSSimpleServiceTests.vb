''' <summary>
''' POSSimple's web reference (002) against the service stand-in, through frmMain's own calls.
''' </summary>
Public Class POSSimpleServiceTests
    Implements IClassFixture(Of LantaFenStandIn)

    Private ReadOnly standIn As LantaFenStandIn

    Public Sub New(standIn As LantaFenStandIn)
        Me.standIn = standIn
    End Sub

    <Fact>
    Public Sub GetStatusOnLoadFindsTheMachineIdle()
        ' frmMain asks GetStatus when it loads; an idle machine gives "Connected", then "Ready".
        Using window As New PosSimpleWindow(standIn)
            Assert.True(window.WaitUntil(Function() window.Guidance.Contains("Ready")), String.Join(" | ", window.Guidance))
            Assert.Equal({"Connected", "Ready"}, window.Guidance.Take(2))
            Assert.NotNull(standIn.WaitForLine("CALL StatusRequest"))
        End Using
    End Sub
End Class
