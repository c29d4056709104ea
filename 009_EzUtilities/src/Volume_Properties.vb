' Fills a modal properties dialog from one Utilities.Volume object and then shows it.
' ViewProperties clears and sets the text fields: label and serial come from an FSys.GetDrive
' lookup on the drive letter, and the remaining values come from the volume. Offsets, LBAs and
' cluster counts are shown in decimal followed by hex. LoadChart then binds a used-versus-free pie
' chart before ShowDialog blocks until the user closes the form.
Option Explicit On

Imports System
Imports System.management

Public Class Volume_Properties
    Public Sub ViewProperties(ByVal Volume As Utilities.Volume)

        Volume_DriveLetter.Text = ""
        Volume_FormatType.Text = ""
        Volume_DeviceName.Text = ""
        Volume_Capacity.Text = ""
        Volume_StatrtingOffset.Text = ""
        Volume_LableName.Text = ""


        Volume_DriveLetter.Text = Volume.DriveLetter
        Volume_FormatType.Text = Volume.PartionFormat

        Volume_DriveLetter_1.Text = Volume.DriveLetter
        Volume_FormatType_1.Text = Volume.PartionFormat

        Volume_LableName.Text = FSys.GetDrive(Volume.DriveLetter).VolumeName
        ' A volume with no label shows placeholder text instead of a blank box.
        If (Volume_LableName.Text = "") Then
            Volume_LableName.Text = "No Volume Name"
        End If


        Volume_DeviceName.Text = Volume.DeviceName
        Volume_TB_SymbolicName.Text = Volume.SymbolicName

        ' SizeGB is shown with grouping and two decimals, so 1234.5 becomes "1,234.50 GB".
        Volume_Capacity.Text = Format(Volume.SizeGB, "##,##0.00") & " GB"

        Volume_StatrtingOffset.Text = Volume.offset & String.Format(" (0x{0})", Format(Volume.offset, "X"))
        ' The end is offset + size in bytes (size is in 512-byte sectors). For example, offset
        ' 1048576 plus 2048 sectors gives 2097152 (0x200000).
        Volume_EndingOffset.Text = Volume.offset + Volume.size * 512UL & String.Format(" (0x{0})", Format(Volume.offset + Volume.size * 512UL, "X"))
        'show starting and ending lba
        Dim endinglba As ULong
        ' The sector number is the byte offset divided by 512, so offset 1048576 gives LBA 2048.
        Dim startinglba As ULong = Volume.offset / 512
        ' This works out to the start LBA plus size in sectors, so 2048 plus 2048 sectors gives
        ' 4096.
        endinglba = (Volume.offset + Volume.size * 512UL) / 512

        Volume_StatrtingLBA.Text = startinglba & String.Format(" (0x{0})", Format(startinglba, "X"))
        Volume_EndingLBA.Text = endinglba & String.Format(" (0x{0})", Format(endinglba, "X"))


        'general tab
        Volume_TotalClusters.Text = Volume.TotalClusters & String.Format(" (0x{0})", Format(Volume.TotalClusters, "X"))
        Volume_FreeClusters.Text = Volume.TotalFreeSpace & String.Format(" (0x{0})", Format(Volume.TotalFreeSpace, "X"))
        Volume_UsedClusters.Text = Volume.TotalUsedSpace & String.Format(" (0x{0})", Format(Volume.TotalUsedSpace, "X"))

        Volume_SectorsPerCluster.Text = (Volume.SectorsPerCluster).ToString
        Volume_BytesPerSector.Text = (Volume.BytesPerSector).ToString & String.Format(" (0x{0})", Format(Volume.BytesPerSector, "X"))
        ' Size is in 512-byte sectors, so 2048 sectors shows as "1,048,576" with no decimals.
        Volume_CapacityInBytes.Text = (FormatNumber(Volume.size * 512, 0))

        ' Any error reading the serial number is swallowed and the field keeps whatever text it
        ' already had.
        Try
            Volume_SerialNumber.Text = FSys.GetDrive((Volume.DriveLetter)).SerialNumber
        Catch ex As Exception
        End Try


        ' The chart is filled first because ShowDialog does not return until the dialog closes.
        LoadChart(Volume)
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a two-row Label/Space table of used and free counts and binds it to a pie chart with
    ''' a two-color custom palette.
    ''' </summary>
    Sub LoadChart(ByVal Volume As Utilities.Volume)
        Dim ChartDataTable As DataTable
        Dim Empty As New DataTable
        Empty.Columns.Clear()
        Empty.Rows.Clear()

        ChartDataTable = New DataTable
        ChartDataTable.Columns.Add("Label", GetType(String))
        ChartDataTable.Columns.Add("Space", GetType(Integer))
        ChartDataTable.Rows.Add(New Object() {"Used", Volume.TotalUsedSpace})
        ChartDataTable.Rows.Add(New Object() {"Free", Volume.TotalFreeSpace})

        ultraChart1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        ultraChart1.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        ultraChart1.ColorModel.CustomPalette = New System.Drawing.Color() {System.Drawing.Color.Blue, System.Drawing.Color.Fuchsia}
        ultraChart1.Axis.X.Visible = True
        ultraChart1.Data.DataSource = ChartDataTable
        ultraChart1.Data.DataBind()
    End Sub
End Class
