' The form is never disposed here: its Disposed handler ends the process (J7).
Public Class frmSentinelTests

    Private Function fnMostrar() As frmSentinel
        Dim form As New frmSentinel
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub J1_ArrancaEnLaVentanaYLaMuestra()
        Assert.Equal(GetType(frmSentinel), GetType(frmSentinel).Assembly.EntryPoint.DeclaringType)
        Dim form As frmSentinel = fnMostrar()
        Assert.True(form.Visible)
        Assert.Equal("SENTINELA USB", form.lblTerminalWiFi.Text)
        form.Hide()
    End Sub

    <Fact>
    Public Sub J6_SeleccionarFilaCopiaSuSerie()
        Dim form As frmSentinel = fnMostrar()
        Dim conSerie As ListViewItem = form.lstvUSB.Items.Add("E:")
        conSerie.SubItems.Add("DATOS")
        conSerie.SubItems.Add("SERIE123")
        Dim sinSerie As ListViewItem = form.lstvUSB.Items.Add("F:")
        sinSerie.SubItems.Add("VACIO")
        sinSerie.SubItems.Add("")

        conSerie.Selected = True
        Assert.Equal("SERIE123", form.txtSerie.Text)
        Assert.Equal("SERIE123", Clipboard.GetText())

        sinSerie.Selected = True
        Assert.Equal("", form.txtSerie.Text)
        Assert.Equal("SERIE123", Clipboard.GetText())
        form.Hide()
    End Sub

    <Fact>
    Public Sub FormatSerialNo_DevuelveElUltimoSegmento()
        Assert.Equal("4C530001", fnSENTINELA_FormatSerialNo("USBSTOR\DISK&VEN_X\4C530001"))
        Assert.Equal("SINBARRA", fnSENTINELA_FormatSerialNo("SINBARRA"))
        Assert.Equal("", fnSENTINELA_FormatSerialNo("USBSTOR\DISK\"))
    End Sub

End Class
