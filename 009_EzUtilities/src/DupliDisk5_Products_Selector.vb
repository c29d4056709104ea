''' <summary>
''' A form that steps the user from a product category to a product line to a specific product,
''' showing a picture for some choices, and sends the chosen category and line to a USB device
''' through a native control transfer. Load fills the first category and builds the Control menu.
''' Each category change refills the product-line box, and selecting a line refills the product list
''' and picture. The configure button packs both combo indexes into one 16-bit value. The three menu
''' handlers are wired through AddressOf.
''' </summary>
Public Class DupliDisk5_Products_Selector

#Region "Library Commands Lsit"
    ' BuzzerControl
    ' SetPointers
    ' ResetPointers
    ' ChannelSelect
    ' ArrayControl
    ' SetFactoryValues
    ' ReBootYourDuplidisk
    ' LibraryCommands
    ' LCDControl
    ' MountDevice
    ' DisMountDevice
    ' DiagnosticServices
    ' ReScanChannel
    ' SelectProdcutType
    ' Debug_Command
#End Region


#Region "Usb Transfer Commands"
    ''' <summary>
    ''' These numbers are the request byte sent to the native call, so renumbering changes what the
    ''' device receives. The configure button sends SelectProdcutType, which is 13.
    ''' </summary>
    Public Enum UsbTransferControl As Integer
        BuzzerControl = 0
        SetPointers = 1
        ResetPointers = 2
        ChannelSelect = 3
        ArrayControl = 4
        SetFactoryValues = 5
        ReBootYourDuplidisk = 6
        LibraryCommands = 7
        LCDControl = 8
        MountDevice = 9
        DisMountDevice = 10
        DiagnosticServices = 11
        ReScanChannel = 12
        SelectProdcutType = 13
        Debug_Command = 14
    End Enum

    ''' <summary>
    ''' The enum value passes into the Byte parameter, which works because every member lies between
    ''' 0 and 14.
    ''' </summary>
    Declare Function EzDuplicator_Usb_ControlTransfer Lib "EzImage.dll" (ByVal Request As Byte, ByVal Value As UInt16, ByVal Index As UInt16) As Integer
#End Region


    ''' <summary>
    ''' Setting the category index raises CBCategory_SelectedValueChanged, which fills the product
    ''' lines and enables the button. The button is therefore disabled only afterwards; swapping the
    ''' two lines would leave it enabled after load. The category box needs at least one item from
    ''' the designer for index 0 to be valid.
    ''' </summary>
    Private Sub DupliDisk5_Products_Selector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        CBCategory.SelectedIndex = 0
        BtnConfigure.Enabled = False

        ' Clearing first stops a repeated load from adding a second copy of every menu item.
        ControlToolStripMenuItem.DropDownItems.Clear()

        Dim BuzlerControl As ToolStripMenuItem
        ' Add(String) returns a ToolStripItem, and it is stored as a menu item so that sub-items
        ' can be hung beneath it.
        BuzlerControl = ControlToolStripMenuItem.DropDownItems.Add("Buzzer Control")
        BuzlerControl.DropDownItems.Add("On", Nothing, AddressOf BuzzerControlFunctions)
        BuzlerControl.DropDownItems.Add("Off", Nothing, AddressOf BuzzerControlFunctions)
        BuzlerControl.DropDownItems.Add("On/off", Nothing, AddressOf BuzzerControlFunctions)

        Dim SetPointer As ToolStripMenuItem
        SetPointer = ControlToolStripMenuItem.DropDownItems.Add("Set Pointers")
        SetPointer.DropDownItems.Add("Pointer-1", Nothing, AddressOf UtilityCommnads)
        SetPointer.DropDownItems.Add("Pointer-2", Nothing, AddressOf UtilityCommnads)
        SetPointer.DropDownItems.Add("Pointer-3", Nothing, AddressOf UtilityCommnads)

        Dim ResetPointers As ToolStripMenuItem
        ' Unlike Set Pointers, this parent item also has a click handler, so clicking the parent
        ' itself runs UtilityCommnads.
        ResetPointers = ControlToolStripMenuItem.DropDownItems.Add("Reset Pointers", Nothing, AddressOf UtilityCommnads)
        ResetPointers.DropDownItems.Add("Pointer-1", Nothing, AddressOf UtilityCommnads)
        ResetPointers.DropDownItems.Add("Pointer-2", Nothing, AddressOf UtilityCommnads)
        ResetPointers.DropDownItems.Add("Pointer-3", Nothing, AddressOf UtilityCommnads)


        ControlToolStripMenuItem.DropDownItems.Add("Channel Select", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("Array Control", Nothing, AddressOf UtilityCommnads)

        Dim SetFactoryValues As ToolStripMenuItem

        SetFactoryValues = ControlToolStripMenuItem.DropDownItems.Add("Set Factory Values")
        SetFactoryValues.DropDownItems.Add("Setting 1", Nothing, AddressOf SetFactoryDefualtSetting)
        SetFactoryValues.DropDownItems.Add("Setting 2", Nothing, AddressOf SetFactoryDefualtSetting)
        SetFactoryValues.DropDownItems.Add("Setting 3", Nothing, AddressOf SetFactoryDefualtSetting)

        ControlToolStripMenuItem.DropDownItems.Add("ReBoot", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("LCD Control", Nothing, AddressOf UtilityCommnads)

        ControlToolStripMenuItem.DropDownItems.Add("Mount Device", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("DisMount Device", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("Diagnostic Services", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("Rescan Channel", Nothing, AddressOf UtilityCommnads)
        ControlToolStripMenuItem.DropDownItems.Add("Select Prodcut Type", Nothing, AddressOf UtilityCommnads)

    End Sub
    Private Sub CBCategory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCategory.SelectedValueChanged

        CBProductLine.Items.Clear()

        ' The text must match the designer's item strings exactly. Any other text leaves the
        ' product-line box empty.
        Select Case CBCategory.Text
            Case "Redundancy"

                CBProductLine.Items.Add("Raid-0")
                CBProductLine.Items.Add("Raid-1")
                CBProductLine.Items.Add("Raid-3")
                CBProductLine.Items.Add("Raid-5")
                CBProductLine.Items.Add("Raid 10")
                CBProductLine.Items.Add("Raid 50")

                CBProductLine.Items.Add("Raid-0 + Backup")
                CBProductLine.Items.Add("Raid-1 + Backup")
                CBProductLine.SelectedIndex = 0
            ' No index is set for this case or for JBOD, so the product-line selection stays at -1
            ' until the user picks one. The configure guard then exits early.
            Case "Backup"

                CBProductLine.Items.Add("Multi Backups")
                CBProductLine.Items.Add("EzBackup 24/7")


            Case "Duplication"
                CBProductLine.Items.Add("EzDuplicator")
                ' Setting the index raises CBProductLine_SelectedValueChanged, which fills the
                ' product list for the first line.
                CBProductLine.SelectedIndex = 0

            Case "EzBoot"
                CBProductLine.Items.Add("External Boot Device (USB/eSata")
                CBProductLine.SelectedIndex = 0

            Case "JBOD"
                CBProductLine.Items.Add("Bunch of drives")
                CBProductLine.Items.Add("Large Volume Technology")

            Case "Feronsic Devices"
                CBProductLine.Items.Add("Cloning Device")
                CBProductLine.Items.Add("Read Only Device")
                CBProductLine.SelectedIndex = 0


        End Select
        BtnConfigure.Enabled = True

    End Sub
    Private Sub CBProductLine_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBProductLine.SelectedValueChanged

        LBProducts.Items.Clear()

        ' Only some lines set a picture. Any other line keeps the picture from the previous
        ' selection, and only Raid-1 and the two forensic lines add products.
        Select Case CBProductLine.Text

            Case "Raid-0"
                PBRaidView.Image = My.Resources.Raid01
            Case "Raid-1"
                LBProducts.Items.Add("DD5B3K - BayMount 3.5")
                LBProducts.Items.Add("DD5B5K - BayMount 5.25")
                LBProducts.Items.Add("DD5B5K - MicroRaid")
                LBProducts.Items.Add("DD5B5K - FlexMount")
                LBProducts.Items.Add("DD5B5K - eSata")

            Case "Raid-3"

            Case "Raid-5"
                PBRaidView.Image = My.Resources.Raid5

            Case "Raid 10"

            Case "Raid 50"

            Case "Raid-0 + Backup"
                PBRaidView.Image = My.Resources.Raid_0_Backup

            Case "Raid-1 + Backup"
                PBRaidView.Image = My.Resources.Raid_1_Backup

            Case "Cloning Device"
                LBProducts.Items.Add("EzClonner")

            Case "Read Only Device"
                LBProducts.Items.Add("Read Only Device")

            Case "Bunch of drives"

            Case "Large Volume Technology"
                PBRaidView.Image = My.Resources.LVT

        End Select
        BtnConfigure.Enabled = True

    End Sub
    Private Sub LBProductsLine_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBProducts.SelectedValueChanged

        ' SelectedItem is an Object compared with strings. When nothing is selected it matches no
        ' case. "DD5B5K - eSata" has no case, so the earlier picture stays.
        Select Case LBProducts.SelectedItem

            Case "DD5B3K - BayMount 3.5"
                PBSelectedProduct.Image = My.Resources.MIVEZO_EzRaid_3_5
            Case "DD5B5K - BayMount 5.25"
                PBSelectedProduct.Image = My.Resources.MIVEZO_EzRaid
            Case "DD5B5K - MicroRaid"
                PBSelectedProduct.Image = My.Resources.MIVEZO_Microraid
            Case "DD5B5K - FlexMount"
                PBSelectedProduct.Image = My.Resources.MIVEZO_SATA_Flexmount
        End Select
        BtnConfigure.Enabled = True

    End Sub
    Private Sub BtnConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfigure.Click

        ' Wait until a product line is picked; a -1 index cannot be packed into the value.
        If CBProductLine.SelectedIndex < 0 Then Exit Sub

        Dim SetCategory As UInt16
        SetCategory = CBCategory.SelectedIndex + (CBProductLine.SelectedIndex * &H100)

        Dim Index As UInt16
        ' The transfer's Index argument is always zero for this request.
        Index = 0

        Dim SetConfig As Integer
        ' The native call receives request 13, the packed value and the zero index.
        SetConfig = EzDuplicator_Usb_ControlTransfer(UsbTransferControl.SelectProdcutType, SetCategory, Index)

    End Sub

    ''' <summary>
    ''' These handlers take no parameters. VB's relaxed delegate conversion lets AddressOf bind them
    ''' to the menu items' click event.
    ''' </summary>
    Private Sub UtilityCommnads()
    End Sub
    Private Sub BuzzerControlFunctions()
    End Sub
    Private Sub SetFactoryDefualtSetting()
    End Sub


End Class
