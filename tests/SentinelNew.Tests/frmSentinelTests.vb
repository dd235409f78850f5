' The form is never disposed here: its Disposed handler ends the process.
Public Class frmSentinelTests

    ' A USB card reader with no media (no MediaType), a fixed disk with C:, a removable USB disk with
    ' E: and F:, and a USB disk that isn't removable.
    Private Shared ReadOnly xMaquina As XElement =
        <Maquina>
            <Win32_Processor ProcessorId="PROC-0001"/>
            <Win32_DiskDrive DeviceID="\\.\PHYSICALDRIVE3" InterfaceType="USB" PNPDeviceID="USBSTOR\DISK\LECTOR" Description="Disk drive"/>
            <Win32_DiskDrive DeviceID="\\.\PHYSICALDRIVE0" InterfaceType="IDE" MediaType="Fixed hard disk media" PNPDeviceID="IDE\DISKFIJO\SERIE-C" Description="Disk drive">
                <Win32_DiskPartition DeviceID="Disk #0, Partition #0"><Win32_LogicalDisk DeviceID="C:"/></Win32_DiskPartition>
            </Win32_DiskDrive>
            <Win32_DiskDrive DeviceID="\\.\PHYSICALDRIVE1" InterfaceType="USB" MediaType="Removable Media" PNPDeviceID="USBSTOR\DISK\SERIE-EF" Description="Disk drive">
                <Win32_DiskPartition DeviceID="Disk #1, Partition #0"><Win32_LogicalDisk DeviceID="E:"/></Win32_DiskPartition>
                <Win32_DiskPartition DeviceID="Disk #1, Partition #1"><Win32_LogicalDisk DeviceID="F:"/></Win32_DiskPartition>
            </Win32_DiskDrive>
            <Win32_DiskDrive DeviceID="\\.\PHYSICALDRIVE2" InterfaceType="USB" MediaType="External hard disk media" PNPDeviceID="USBSTOR\DISK\SERIE-G" Description="Disk drive">
                <Win32_DiskPartition DeviceID="Disk #2, Partition #0"><Win32_LogicalDisk DeviceID="G:"/></Win32_DiskPartition>
            </Win32_DiskDrive>
        </Maquina>

    ''' <summary>
    ''' Runs once before the first test touches the class: it saves the sample machine to a
    ''' temporary file and points WMI_DATA at it, so every ManagementObjectSearcher.Get in the form
    ''' reads this XML.
    ''' </summary>
    Shared Sub New()
        Dim sRuta As String = IO.Path.GetTempFileName()
        xMaquina.Save(sRuta)
        Environment.SetEnvironmentVariable("WMI_DATA", sRuta)
    End Sub

    ''' <summary>
    ''' Turns each list row into its cell texts joined by "|", so a row with cells C:, SISTEMA and
    ''' SERIE-C compares as "C:|SISTEMA|SERIE-C".
    ''' </summary>
    Private Function fnFilas(ByVal form As frmSentinel) As String()
        Return form.lstvUSB.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Shows the form and then processes pending window messages once, so tests can read its fields
    ''' as they stand after showing.
    ''' </summary>
    Private Function fnMostrar() As frmSentinel
        Dim form As New frmSentinel
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub ArrancaEnLaVentanaYLaMuestra()
        ' The assembly's entry point must be declared in frmSentinel itself.
        Assert.Equal(GetType(frmSentinel), GetType(frmSentinel).Assembly.EntryPoint.DeclaringType)
        Dim form As frmSentinel = fnMostrar()
        Assert.True(form.Visible)
        Assert.Equal("SENTINELA USB", form.lblTerminalWiFi.Text)
        ' Hidden rather than closed, because disposing the form ends the process.
        form.Hide()
    End Sub

    <Fact>
    Public Sub ListaCadaUsbExtraibleUnaVez()
        ' The form is never shown here, so the list holds only what these three calls add.
        Dim form As New frmSentinel
        form.sbSENTINELA_ObtenerInfoUSB("E:\", "DATOS")
        form.sbSENTINELA_ObtenerInfoUSB("F:\", "DATOS")
        form.sbSENTINELA_ObtenerInfoUSB("G:\", "EXTERNO")
        ' E: and F: share one drive, so they form a single row with the serial taken from the last
        ' segment of its PNPDeviceID. G: adds no row; its USB drive reports "External hard disk
        ' media" rather than "Removable Media".
        Assert.Equal({"E:,F:|DATOS|SERIE-EF"}, fnFilas(form))
    End Sub

    <Fact>
    Public Sub ListaLosDiscosFijos()
        Dim form As New frmSentinel
        form.sbSENTINELA_ObtenerInfoHDD("C:\", "SISTEMA")
        ' E: lies on the removable USB drive, so the fixed-disk listing is expected to leave it
        ' out.
        form.sbSENTINELA_ObtenerInfoHDD("E:\", "DATOS")
        Assert.Equal({"C:|SISTEMA|SERIE-C"}, fnFilas(form))
    End Sub

    <Fact>
    Public Sub MuestraProcesadorEIP()
        Dim form As frmSentinel = fnMostrar()
        Assert.Equal("PROC-0001", form.txtIdEquipo.Text)
        Assert.Equal("Procesador de muestra @ 3.00GHz", form.txtProcesador.Text)
        ' The shown address must parse as an IP and be one of this host's own addresses.
        Assert.Contains(Net.IPAddress.Parse(form.txtIP.Text), Net.Dns.GetHostAddresses(Net.Dns.GetHostName()))
        form.Hide()
    End Sub

    <Fact>
    Public Sub BuscarVaciaLaListaYVuelveAExplorar()
        Dim form As frmSentinel = fnMostrar()
        form.sbSENTINELA_ObtenerInfoUSB("E:\", "DATOS")
        ' Clearing the id shows that the search button fills it again from Win32_Processor.
        form.txtIdEquipo.Text = ""
        form.cmdBuscar.PerformClick()
        Assert.Empty(form.lstvUSB.Items)
        Assert.Equal("PROC-0001", form.txtIdEquipo.Text)
        form.Hide()
    End Sub

    <Fact>
    Public Sub SeleccionarFilaCopiaSuSerie()
        Dim form As frmSentinel = fnMostrar()
        ' Rows are added by hand, without WMI; the second has an empty serial cell.
        Dim conSerie As ListViewItem = form.lstvUSB.Items.Add("E:")
        conSerie.SubItems.Add("DATOS")
        conSerie.SubItems.Add("SERIE123")
        Dim sinSerie As ListViewItem = form.lstvUSB.Items.Add("F:")
        sinSerie.SubItems.Add("VACIO")
        sinSerie.SubItems.Add("")

        conSerie.Selected = True
        Assert.Equal("SERIE123", form.txtSerie.Text)
        Assert.Equal("SERIE123", Clipboard.GetText())

        ' Selecting a row with an empty serial clears the text box, but the clipboard keeps the
        ' previous serial.
        sinSerie.Selected = True
        Assert.Equal("", form.txtSerie.Text)
        Assert.Equal("SERIE123", Clipboard.GetText())
        form.Hide()
    End Sub

    <Fact>
    Public Sub FormatSerialNo_DevuelveElUltimoSegmento()
        ' The serial is the text after the last backslash. Text with no backslash comes back
        ' whole, and a trailing backslash gives "".
        Assert.Equal("4C530001", fnSENTINELA_FormatSerialNo("USBSTOR\DISK&VEN_X\4C530001"))
        Assert.Equal("SINBARRA", fnSENTINELA_FormatSerialNo("SINBARRA"))
        Assert.Equal("", fnSENTINELA_FormatSerialNo("USBSTOR\DISK\"))
    End Sub

End Class
