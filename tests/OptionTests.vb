''' <summary>
''' Jobs 8 to 11, 13 and 14's link: the Option menu's settings reach the module and come back,
''' View Help finds its document, the About link opens the web address.
''' </summary>
Public Class OptionTests
    ''' <summary>
    ''' Serial buffer, router number, serial type and wireless mode of an RC36 V2 module share one
    ''' write and come back on the next connect.
    ''' </summary>
    <Fact>
    Public Sub OptionsAreWrittenAndComeBack()
        Using module7 As New StandIn("COM7", "RC36", "V2.0", "coordinator", "0007")
            Ui.Start("release")
            Ui.Connect("7")
            Dim shown As New List(Of String)
            ' The three steps are queued in the order the clicks below open their dialogs; the
            ' serial buffer item opens none and takes no step.
            Ui.Steps.Enqueue(Sub(f)
                                 Dim routers As frmRouterNum = CType(f, frmRouterNum)
                                 shown.Add(routers.cmbRouter.Text)
                                 ' In find_nh, 3 routers becomes 4, and (4*600/3 - 100)/50 = 14,
                                 ' which is the NH checked after reconnecting.
                                 routers.cmbRouter.Text = "3"
                                 routers.btnOk.PerformClick()
                             End Sub)
            Ui.Steps.Enqueue(Sub(f)
                                 Dim serialType As frmSerialPortType = CType(f, frmSerialPortType)
                                 shown.Add(serialType.rdo422.Checked.ToString())
                                 serialType.rdo422.Checked = True
                                 serialType.btnOk.PerformClick()
                             End Sub)
            Ui.Steps.Enqueue(Sub(f)
                                 Dim mode As frmWirelessMode = CType(f, frmWirelessMode)
                                 shown.Add(mode.rdoCoor.Checked.ToString())
                                 mode.rdoRouter.Checked = True
                                 mode.btnOk.PerformClick()
                             End Sub)
            Ui.Run(Sub()
                       Main.tsmiserbufCtrl.PerformClick()
                       Main.tsmiRouterNumber.PerformClick()
                       Main.tsmiSerialType.PerformClick()
                       Main.tsmiWirelessMode.PerformClick()
                       Main.tsbUsbWr.PerformClick()
                   End Sub)
            ' The router dialog opened at 0, which find_router_amount gives for an NH of 2 or
            ' less.
            Assert.Equal({"0", "False", "True"}, shown)
            Assert.Equal("Write module - Zaldedor WirelessSerial Utility: Successfully. Write Module.", Ui.Boxes.Last())
            Ui.Connect("7")
            ' All four options come back from a single Write, after a fresh connect.
            Assert.Equal({"True", "14", "RS_422", "0"}, Ui.Get(Function() {Main.tsmiserbufCtrl.Checked.ToString(), Main.mduCfg.PortCfg.NH.ToString(), Main.mduCfg.PortCfg.TypCon.ToString(), Main.mduCfg.WirelessMode.ToString()}))
            Ui.Steps.Enqueue(Sub(f)
                                 shown.Add(CType(f, frmRouterNum).cmbRouter.Text)
                                 f.Close()
                             End Sub)
            Ui.Run(Sub() Main.tsmiRouterNumber.PerformClick())
            ' find_router_amount(14) gives (14*50+100)*3 = 2400, and 2400/600 = 4 exactly, minus
            ' 1, so the dialog shows 3 again.
            Assert.Equal("3", shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ViewHelpFindsTheDocumentBesideTheProgram()
        Ui.Start("release")
        Ui.Run(Sub() Main.tsmiViewHelp.PerformClick())
        ' Only the file's presence at the path built from GetAppPath is checked, not what the
        ' click does with it.
        Assert.True(IO.File.Exists(frmMain.GetAppPath() & "\Help\WirelessSerial-Utility_Document.pdf"))
    End Sub

    <Fact>
    Public Sub AboutLinkStartsTheWebAddress()
        Ui.Start("release")
        Dim failure As String = Nothing
        Ui.Steps.Enqueue(Sub(f)
                             Dim about As frmAbout = CType(f, frmAbout)
                             Try
                                 ' OnLinkClicked is protected, so it is called by reflection to
                                 ' raise LinkClicked as a click would. Invoke wraps any exception
                                 ' from the handler in TargetInvocationException, which is why the
                                 ' inner exception is kept.
                                 GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                     Invoke(about.llbWeb, {New LinkLabelLinkClickedEventArgs(about.llbWeb.Links(0))})
                             Catch ex As Reflection.TargetInvocationException
                                 failure = ex.InnerException.ToString()
                             End Try
                             about.Close()
                         End Sub)
        Ui.Run(Sub() Main.tsmiAbout.PerformClick())
        ' Mono here has no handler for a web address, so the handler's Process.Start fails.
        Assert.Contains("frmAbout.llbWeb_LinkClicked", failure)
    End Sub
End Class
