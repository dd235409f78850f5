' Lists the machine's disk drives in a list view with their volume label and a hardware serial,
' and fills text boxes with the processor ID, the processor name and an IP address. A scan runs
' when the form is first shown and again from the search button, which clears the list first. The
' scan walks the drive letters and sends removable ones to the USB lookup and fixed or
' unrecognised ones to the disk lookup. Both lookups query WMI for physical disks, follow each
' disk to its partitions and logical drives, and add a row only when the given letter is the first
' one found on that disk. Selecting a row shows its serial and copies it to the clipboard, and
' disposing the form ends the program.
Imports System.IO
Imports System.Net
Imports System.Management
Imports Microsoft.Win32

Public Class frmSentinel



    ''' <summary>
    ''' Holds the processor registry key only between opening and closing it inside the scan; no
    ''' other method uses it.
    ''' </summary>
    Dim regKey As Microsoft.Win32.RegistryKey

    ''' <summary>
    ''' Clears first because the scan only adds rows, so a rescan would otherwise list every drive
    ''' twice.
    ''' </summary>
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        lstvUSB.Items.Clear()
        Call sbSENTINELA_USB()
    End Sub

    ''' <summary>
    ''' Picks a lookup for each ready drive letter by its drive type, then fills the machine fields.
    ''' Each lookup call enumerates every physical disk again, so three fixed letters mean three
    ''' full WMI walks.
    ''' </summary>
    Private Sub sbSENTINELA_USB()

        Try

            Dim cxDriveInfo() As IO.DriveInfo = IO.DriveInfo.GetDrives()

            Dim cxNombrePC As String = Net.Dns.GetHostName()

            For Each info As IO.DriveInfo In cxDriveInfo

                ' A drive with no media (an empty card reader) has no volume label to read.
                If Not info.IsReady Then Continue For

                Dim sUnidad As String = info.Name

                ' The CDRom, Network and Ram cases are empty, so those drives never get a row.
                Select Case info.DriveType


                    Case IO.DriveType.CDRom

                    Case IO.DriveType.Fixed
                        Dim cxVolumen As String = info.VolumeLabel
                        Call sbSENTINELA_ObtenerInfoHDD(sUnidad, cxVolumen)


                    Case IO.DriveType.Network

                    ' NoRootDirectory, Unknown and any other type go through the fixed-disk
                    ' lookup, which lists them only if a WMI disk whose media type contains
                    ' "fixed" owns that letter.
                    Case IO.DriveType.NoRootDirectory
                        Dim cxVolumen As String = info.VolumeLabel
                        Call sbSENTINELA_ObtenerInfoHDD(sUnidad, cxVolumen)

                    Case IO.DriveType.Ram

                    ' Removable letters use the USB lookup, which needs InterfaceType USB and a
                    ' media type containing "removable"; a USB disk reporting a fixed media type
                    ' gets no row.
                    Case IO.DriveType.Removable
                        Dim cxVolumen As String = info.VolumeLabel
                        Call sbSENTINELA_ObtenerInfoUSB(sUnidad, cxVolumen)


                    Case IO.DriveType.Unknown
                        Dim cxVolumen As String = info.VolumeLabel
                        Call sbSENTINELA_ObtenerInfoHDD(sUnidad, cxVolumen)

                    Case Else
                        Dim cxVolumen As String = info.VolumeLabel
                        Call sbSENTINELA_ObtenerInfoHDD(sUnidad, cxVolumen)


                End Select

            Next

            ' fnObtenerProcesadorID returns the last processor's ID, or empty text when WMI lists
            ' none.
            txtIdEquipo.Text = fnObtenerProcesadorID()
            ' Key 0 is the first processor; GetValue falls back to empty text when the value is
            ' absent.
            regKey = Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0", False)
            txtProcesador.Text = regKey.GetValue("ProcessorNameString", "")
            regKey.Close()
            ' Only the first address returned for the host name is shown; other adapters'
            ' addresses are left out.
            txtIP.Text = Net.Dns.GetHostByName(cxNombrePC).AddressList(0).ToString 'Obtener direccion IP del equipo

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every Win32_Processor instance overwrites uidID, so with two processors the second one's
    ''' ProcessorId is returned.
    ''' </summary>
    Friend Function fnObtenerProcesadorID() As String

        Dim uidID As String = String.Empty

        Dim oQuery As New SelectQuery("Win32_Processor")

        Using oSearch As New ManagementObjectSearcher(oQuery)
            Dim oReturn As ManagementObject

            For Each oReturn In oSearch.Get()

                uidID = oReturn("ProcessorId").ToString()

            Next
        End Using

        Return uidID

    End Function

    ''' <summary>
    ''' sUnidad is a drive root such as "E:\" and sVolumen its label; at most one row is added per
    ''' matching physical disk.
    ''' </summary>
    Public Sub sbSENTINELA_ObtenerInfoUSB(ByVal sUnidad As String, ByVal sVolumen As String)

        Try

            'Colocar los datos en variables vacías.
            Dim sLetraDisco As String = ""
            Dim sNombreDisco As String = ""
            Dim sNombreParticion As String = ""
            Dim sLetraParticion As String = ""

            Dim sSerieUSB As String = ""
            Dim sMFG As String = ""

            ' "E:\" becomes "E:", the form WMI uses for a logical disk DeviceID, so the two can be
            ' compared at the end.
            Dim sUnidadFormat As String = sUnidad.Substring(0, 2) ' primer dos caracteres
            Dim sUnidadConsulta As String = ""

            'Consultar por USB
            Using searcher As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE InterfaceType='USB'")

                For Each moDrive As ManagementObject In searcher.Get()

                    sNombreDisco = moDrive("DeviceID").ToString
                    sMFG = Convert.ToString(moDrive("MediaType")).ToLower

                    ' The media type is lowercased so that a value such as "Removable Media"
                    ' matches.
                    If sMFG.Contains("removable") = True Then 'Verificación de removibles

                        ' Reset for each disk so letters from an earlier disk don't carry into
                        ' this disk's comparison.
                        sLetraDisco = ""
                        sUnidadConsulta = ""

                        ' The serial shown in the list is the PnP device ID passed through
                        ' fnSENTINELA_FormatSerialNo.
                        sSerieUSB = moDrive("PNPDeviceID").ToString
                        sSerieUSB = fnSENTINELA_FormatSerialNo(sSerieUSB)
                        Dim sNombreUSB As String = moDrive("Description").ToString

                        'Consultar por informacion de particiones

                        Using partitions = New System.Management.ManagementObjectSearcher("ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" + sNombreDisco + "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition")

                            ' The nested ASSOCIATORS queries walk disk to partitions to logical
                            ' disks, which maps one physical drive to its letters.
                            For Each moPartition As ManagementObject In partitions.Get()

                                sNombreParticion = moPartition("DeviceID").ToString() 'Nombre de la partición

                                'Consulta por la unidad lógica

                                Using logicalDisk = New ManagementObjectSearcher("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" + sNombreParticion + "'} WHERE AssocClass = Win32_LogicalDiskToPartition")

                                    For Each Disco As ManagementObject In logicalDisk.Get()
                                        sLetraParticion = Disco("DeviceID").ToString() 'Letra de la partición
                                        ' sLetraDisco collects every letter on the disk, for
                                        ' example "E:" then "E:,F:", while sUnidadConsulta stays
                                        ' its first two characters, so it is always the first
                                        ' letter found.
                                        If sLetraDisco = "" Then
                                            sLetraDisco = sLetraParticion

                                            sUnidadConsulta = sLetraDisco.Substring(0, 2)
                                        Else

                                            sLetraDisco = sLetraDisco & "," & sLetraParticion
                                            sUnidadConsulta = sLetraDisco.Substring(0, 2)

                                        End If

                                    Next

                                End Using

                            Next

                        End Using


                        ' A row is added only when the requested letter is that first letter. With
                        ' E: and F: on one stick, the call for E: adds a row labelled "E:,F:" and
                        ' the call for F: adds none, so the disk appears once.
                        If sUnidadFormat = sUnidadConsulta Then 'Agregar unidad USB

                            ' The row uses image 0 of ImageList1; its text is the letters,
                            ' sub-item 1 the volume label and sub-item 2 the serial, which the
                            ' selection handler reads by index.
                            Me.lstvUSB.LargeImageList = Me.ImageList1
                            With Me.lstvUSB.Items.Add(sLetraDisco, 0)


                                .SubItems.Add(sVolumen)

                                .SubItems.Add(sSerieUSB)


                            End With

                        End If

                    End If

                Next

            End Using

        Catch ex As Exception


        End Try


    End Sub


    ''' <summary>
    ''' Same walk as the USB lookup, but over all physical disks, keeping those whose media type
    ''' contains "fixed"; the same first-letter rule gives one row per disk.
    ''' </summary>
    Public Sub sbSENTINELA_ObtenerInfoHDD(ByVal sUnidad As String, ByVal sVolumen As String)

        Try

            'Colocar los datos en variables vacías.
            Dim sLetraDisco As String = ""
            Dim sNombreDisco As String = ""
            Dim sNombreParticion As String = ""
            Dim sLetraParticion As String = ""

            Dim sSerieHDD As String = ""
            Dim sMFG As String = ""

            Dim sUnidadFormat As String = sUnidad.Substring(0, 2) ' primer dos caracteres
            Dim sUnidadConsulta As String = ""

            'Consultar por discos
            Using searcher As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")

                For Each moDrive As ManagementObject In searcher.Get()

                    sNombreDisco = moDrive("DeviceID").ToString
                    sMFG = Convert.ToString(moDrive("MediaType")).ToLower

                    If sMFG.Contains("fixed") = True Then 'Verificación de fijos

                        sLetraDisco = ""
                        sUnidadConsulta = ""

                        sSerieHDD = moDrive("PNPDeviceID").ToString
                        sSerieHDD = fnSENTINELA_FormatSerialNo(sSerieHDD)
                        Dim sNombreHDD As String = moDrive("Description").ToString

                        'Consultar por informacion de particiones

                        Using partitions = New System.Management.ManagementObjectSearcher("ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" + sNombreDisco + "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition")

                            For Each moPartition As ManagementObject In partitions.Get()

                                sNombreParticion = moPartition("DeviceID").ToString() 'Nombre de la partición

                                'Consulta por la unidad lógica

                                Using logicalDisk = New ManagementObjectSearcher("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" + sNombreParticion + "'} WHERE AssocClass = Win32_LogicalDiskToPartition")

                                    For Each Disco As ManagementObject In logicalDisk.Get()
                                        sLetraParticion = Disco("DeviceID").ToString() 'Letra de la partición
                                        If sLetraDisco = "" Then
                                            sLetraDisco = sLetraParticion

                                            sUnidadConsulta = sLetraDisco.Substring(0, 2)
                                        Else

                                            sLetraDisco = sLetraDisco & "," & sLetraParticion
                                            sUnidadConsulta = sLetraDisco.Substring(0, 2)

                                        End If

                                    Next

                                End Using

                            Next

                        End Using


                        ' With C: and D: on one disk, the call for "C:\" adds a row "C:,D:" and
                        ' the call for "D:\" adds nothing.
                        If sUnidadFormat = sUnidadConsulta Then 'Agregar unidad

                            Me.lstvUSB.LargeImageList = Me.ImageList1
                            With Me.lstvUSB.Items.Add(sLetraDisco, 0)


                                .SubItems.Add(sVolumen)

                                .SubItems.Add(sSerieHDD)


                            End With

                        End If

                    End If

                Next

            End Using

        Catch ex As Exception


        End Try


    End Sub


    ''' <summary>
    ''' Disposing the form raises Disposed, whose handler ends the process.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Call Me.Dispose()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, so disposing this form exits the program.
    ''' </summary>
    Private Sub frmSentinela_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        End
    End Sub

    ''' <summary>
    ''' Index 2 is the serial sub-item that both lookups add. The event also fires on deselection,
    ''' with e.Item being the item losing selection, so the box then shows that item's serial.
    ''' </summary>
    Private Sub lstvUSB_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lstvUSB.ItemSelectionChanged
        txtSerie.Text = e.Item.SubItems.Item(2).Text
        ' Empty serials are skipped because Clipboard.SetText rejects an empty string.
        If txtSerie.TextLength > 0 Then
            Clipboard.SetText(txtSerie.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shown fires once after the form first appears, so the first scan runs with the window
    ''' visible; the list starts empty, so it is not cleared here.
    ''' </summary>
    Private Sub frmSentinela_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call sbSENTINELA_USB()
    End Sub
End Class
