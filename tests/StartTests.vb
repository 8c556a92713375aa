''' <summary>
''' Job 1: the default frmMain loads Initial.xml's RunningMode and CommPort; release drops the
''' Debug tab and debug keeps it.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartReadsInitialFile()
        Using first As New StandIn("COM7", "RC35", "V2.0", "coordinator", "0001"),
              second As New StandIn("COM8", "RC36", "V2.0", "router", "0002")
            Ui.Start("release", "8")
            Assert.Equal({"release", "8", "False"}, Ui.Get(Function() {Main.RunningMode, Main.tspCmbComm.Text, Main.tbcCfg.TabPages.ContainsKey("tbpDebug").ToString()}))
            Ui.Start("debug", "7")
            Assert.Equal({"debug", "7", "True"}, Ui.Get(Function() {Main.RunningMode, Main.tspCmbComm.Text, Main.tbcCfg.TabPages.ContainsKey("tbpDebug").ToString()}))
            ' Each Ui.Start clears Boxes, so this covers only the debug start.
            Assert.Empty(Ui.Boxes)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnThePortListScansAgain()
        Using first As New StandIn("COM7", "RC35", "V2.0", "coordinator", "0001")
            Ui.Start("release")
            ' COM8 comes up only after the form has loaded, so "8" can reach the list only through
            ' a new scan.
            Using second As New StandIn("COM8", "RC36", "V2.0", "router", "0002")
                Assert.Equal({"7", "8"}, Ui.Get(Function()
                                                    ' The list is opened and closed in one call on the
                                                    ' program's thread; items are read after it closes.
                                                    Main.tspCmbComm.DroppedDown = True
                                                    Main.tspCmbComm.DroppedDown = False
                                                    Return Main.tspCmbComm.Items.Cast(Of String)().ToArray()
                                                End Function))
            End Using
        End Using
    End Sub
End Class
