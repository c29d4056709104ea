' Implements a diagnostics form that fetches raw register, memory, pointer and chunk buffers
' through DupliDisk5 and the EzImage.dll exports, then shows them in Infragistics grids, trees and
' a list box. Init resets the shared Marvell88F6192 model, which holds a component list (each with
' registers) and a window list, and then shows the form. GetDeviceMemoryMap and
' UpdateRegistersStructure turn that model into address/zero request pairs, send them with
' ReadBuffer and decode the reply. Most views follow one pattern: read a fixed-size byte buffer,
' look up a field's byte offset, take one byte or assemble four with ConvertToLong, and add a
' hex-formatted row. Peripheral buttons from AddComponents route clicks to Peripheral_MouseClick,
' which rebinds UgrRegisters before filling the matching data source, and TimerUpdate repeats
' UpdateDupliPtrStructure once automatic refresh is started.
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinTree

Public Class SysDebuger

  ''' <summary>
  ''' View settings for a hex view; ViewSerialPortRevivedData sets Offset to zero, DataSizeToView to
  ''' the buffer length and GridSize to bytes before passing the buffer on.
  ''' </summary>
  Public Structure VolumeInformation
    Public SymbolicName As String
    Public Offset As UInt64
    Public Block As UInt64
    Public MaxCapacity As UInt64
    Public OffsetDisplayMode As DisplayType
    Public DataSize As UInt32
    Public DataSizeToView As UInt32
    Public GridSize As Enums.GridSize
    Public drive As DiskDrive
    Public ViewType As ViewTypes
  End Structure

  Public Enum ViewTypes As Integer
    Sector
    Cluster
  End Enum

  Public Enum DisplayType As Integer
    TypeDecimal
    TypeHex
  End Enum

  ''' <summary>
  ''' Chunk direction as held in a chunk's ChunkType field; ReadToolStripMenuItem_Click casts the
  ''' 32-bit field to this enum so 0 shows "Read" and 1 shows "Write", and TranslateStatus takes its
  ''' argument in this type.
  ''' </summary>
  Public Enum ChunkTypes As Integer
    [Read] = &H0
    [Write] = &H1
  End Enum

  ''' <summary>
  ''' Members are numbered from 0 in declaration order and passed as a byte selector to
  ''' GetDupliChunkMemberOffset, so inserting or reordering members changes which byte offset the
  ''' export returns for every later member.
  ''' </summary>
  Public Enum ChunkMemberInfo As Integer
    DiskMask = 0
    ChunkNumber
    TargetIndex
    LastChunk
    ChunkID
    Request
    Targets
    NumberOfBytes
    ThredStatus
    ChunkType
    prt_Table_Index
    pSataAdapters
    dev_desc
    Disk
    WriteChunkPointer
    Status
    Buffer
    LBA
    Blocks
    CommandCompleted
    q_cmd_info
    ReadChunk
  End Enum

  ''' <summary>
  ''' Chunk state codes read from a chunk's Status field; TranslateStatus maps each of these values
  ''' to display text.
  ''' </summary>
  Public Enum ChunkStatus As Integer
    FreeChunk = &H0
    BusyChunk = &HA5
    ReadComplete = &H5A
    WriteInProgress = &H11
    WriteCompleted = &H22
    RetryChunk = &H33
  End Enum

  Const VOLUME_HEADER_NAME As String = "lblHeader"
  Public Const OffsetSize As Integer = 100
  Public Const AsciiDatatSize As Integer = 100

  ''' <summary>
  ''' System description supplied to Init; ViewSystemInformation walks its Devices array, so Init
  ''' must run before the System menu item is used.
  ''' </summary>
  Public MySysInfo As DupliDisk5.SystemInfo
  Public ViewInfo As New VolumeInformation
  Public Columns As Integer = 16
  Public MaxColumns As Integer = 16
  Public ugrDefualtColor As Color
  Public Offset As Integer
  Public Length As Integer = 8192
  Public DataToView As String = ""
  Public AsciiData As String = ""
  Public OffsetString As String = ""
  Public OffsetLineSize As Integer
  Public DataLineSize As Integer
  Public AsciiLineSize As Integer
  Public drivesList() As DiskDrive
  Public DiskDataBuffer(8192) As Byte
  Public DiskOffset As UInt64 = 0
  Public StandAloneApplication As Boolean = True
  ''' <summary>
  ''' Controller model shared across the form: Init replaces its lists, GetDeviceMemoryMap and
  ''' UpdateRegistersStructure read its register addresses, Peripheral_MouseClick displays it, and
  ''' UgrRegisters_Openning bounds its row check by its Windows count.
  ''' </summary>
  Public Marvell88F6192 As New DupliDisk5.Marvell88F6192

  ''' <summary>
  ''' EzImage.dll exports that map a member selector byte to that member's byte offset inside the
  ''' DupliPtr buffer (first) or a chunk buffer (second); callers read one byte there or add 1 to 3
  ''' to pick up a 32-bit field.
  ''' </summary>
  Public Declare Function GetDupliPtrBufferMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Int32
  Public Declare Function GetDupliChunkMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Int32

#Region "Init"
  ''' <summary>
  ''' Entry point for the form: stores the system info, resets the controller model and the
  ''' peripheral panel, scans the component description file, and only then shows the form.
  ''' </summary>
  Public Sub Init(ByVal MySysInfo_ As DupliDisk5.SystemInfo)
    ' 10,000 ms, so once AutomaticlyToolStripMenuItem_Click starts the timer the DupliPtr grid
    ' refreshes every ten seconds.
    TimerUpdate.Interval = 10000
    MySysInfo = MySysInfo_
    ' Fresh lists replace any earlier model, so a repeated Init starts from an empty component and
    ' window set.
    Me.Marvell88F6192.Windows = New List(Of DupliDisk5.mvWindow)
    Me.Marvell88F6192.Components = New List(Of DupliDisk5.Component)
    ' Removes peripheral buttons that AddComponents placed on the panel during an earlier run.
    UGBPheripiral.Controls.Clear()

    ' The description file is optional; when it is absent the model stays empty and the form still
    ' opens.
    If System.IO.File.Exists("C:\Projects\Applications\EzDuplicator\Setup\Marvell\88F6192\Componets.txt") Then
      Dim reader As System.IO.StreamReader = System.IO.File.OpenText("C:\Projects\Applications\EzDuplicator\Setup\Marvell\88F6192\Componets.txt")
      ' Peek returns -1 at end of stream, so every line is read exactly once.
      While reader.Peek <> -1
        Dim Line As String = reader.ReadLine
        Select Case Line
          ' A ":COMPONENT" marker starts a component block; the register list is created here
          ' because ProcessNextComponent adds to Component.Registers without creating it.
          Case ":COMPONENT"
            Try

              Dim Component As DupliDisk5.Component = New DupliDisk5.Component
              Component.Registers = New List(Of DupliDisk5.MvRegister)

            Catch ex As Exception
              ' A failure while building the component is shown in a message box and scanning
              ' continues with the next line.
              MsgBox(ex.Message)
            End Try
        End Select
      End While
      reader.Close()
    End If
    Me.Show()
  End Sub
#End Region

#Region "GetDeviceMemoryMap"
  ''' <summary>
  ''' Reads the current values of the "Sheeva CPU" window registers from the device and rebuilds
  ''' Device.Windows from them, grouping registers by the window number in their names.
  ''' </summary>
  Private Sub GetDeviceMemoryMap(ByRef Device As DupliDisk5.Marvell88F6192)
    ' Request/reply array of 32-bit words holding (address, value) pairs: slot Index*2 carries a
    ' register address and slot Index*2+1 receives its value.
    Dim Buffer(512) As UInt32
    Dim byteBuffer(2048) As Byte
    Dim NumberOfWindows As Integer = 0

    Try


      For Each Component As DupliDisk5.Component In Device.Components
        If Component.Name = "Sheeva CPU" Then
          For Each reg As DupliDisk5.MvRegister In Component.Registers
            Dim registerName As String = reg.Name
            ' Only registers whose names contain "Window" are requested; other slots stay zero. A
            ' register with Index 3 and address 0x20030 fills slots 6 and 7 with 0x20030 and 0.
            If reg.Name.Contains("Window") Then
              Buffer(reg.Index * 2) = reg.Adress
              Buffer(reg.Index * 2 + 1) = Nothing
            End If
          Next
        End If
      Next

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try

    Dim disk As New DupliDisk5

    Array.Clear(byteBuffer, 0, byteBuffer.Length - 1)

    ' The word array is passed by its first element with a count of 128, serialized into
    ' byteBuffer, exchanged through ReadBuffer for the Registers buffer, and deserialized back so
    ' the value slots can be read.
    DupliDisk5.CopyUlongBufferToByteBuffer(Buffer(0), byteBuffer(0), 128)
    disk.ReadBuffer(DupliDisk5.Buffers.Registers, byteBuffer(0), Nothing)
    DupliDisk5.CopyByteBufferToULongBuffer(byteBuffer(0), Buffer(0), 128)

    Dim ComponentIndex As Integer = GetMvComponentIndex(Device, "Sheeva CPU")

    If ComponentIndex <> -1 Then
      ' Takes each register's value from the odd slot that matches its list position; this lines
      ' up with the request slots because ProcessNextComponent numbers parsed registers by list
      ' position.
      For i = 0 To Device.Components(ComponentIndex).Registers.Count - 1
        Dim reg As DupliDisk5.MvRegister = Device.Components(ComponentIndex).Registers(i)
        reg.value = Buffer(i * 2 + 1)
        ' The modified copy is stored back through the list indexer so the list keeps the new
        ' value.
        Device.Components(ComponentIndex).Registers(i) = reg
      Next
    End If

    ComponentIndex = GetMvComponentIndex(Device, "Sheeva CPU")
    ' Windows is rebuilt from scratch on every call.
    Device.Windows.Clear()

    Dim Window As New DupliDisk5.mvWindow

    If ComponentIndex <> -1 Then
      Dim index1 As Integer = 0
      ' Tries window numbers 0 through 100; each pass collects that window's Control, Base, Remap
      ' Low and Remap High values from registers whose names carry that number.
      Do
        Window = New DupliDisk5.mvWindow

        For i = 0 To Device.Components(ComponentIndex).Registers.Count - 1

          Dim registerName As String = Device.Components(ComponentIndex).Registers(i).Name

          ' The negative lookahead stops a shorter number matching a longer one: for index1 = 1,
          ' "Window1 Control" matches but "Window12 Control" does not.
          If System.Text.RegularExpressions.Regex.IsMatch(registerName, String.Format("Window{0}(?!\d)", index1)) Then
            ' Checked in this order, so a name containing both "Control" and "Base" is taken as
            ' the control register.
            If registerName.Contains("Control") Then
              Window.Address = Device.Components(ComponentIndex).Registers(i).Adress
              Window.ControlReg = Device.Components(ComponentIndex).Registers(i).value
              Window.Description = Device.Components(ComponentIndex).Registers(i).Name
            ElseIf registerName.Contains("Base") Then
              Window.BaseReg = Device.Components(ComponentIndex).Registers(i).value
            ElseIf registerName.Contains("Remap Low") Then
              Window.ReMapLowReg = Device.Components(ComponentIndex).Registers(i).value
            ElseIf registerName.Contains("Remap High") Then
              Window.ReMapHighReg = Device.Components(ComponentIndex).Registers(i).value
            End If
          End If
        Next

        ' A window is kept only when its Control register supplied a nonzero address; a number
        ' with no Control register, or an address of 0, is dropped.
        If Window.Address Then
          Device.Windows.Add(Window)
        End If

        index1 += 1
      Loop While index1 <= 100

    End If
  End Sub
#End Region

#Region "Utility"
  ''' <summary>
  ''' Searches Device.Components for the component named "Sheeva CPU" and returns that component's
  ''' Index field, or -1 when none matches. Callers use the result to index Device.Components, so a
  ''' component's Index is expected to equal its list position.
  ''' </summary>
  Private Function GetMvComponentIndex(ByRef Device As DupliDisk5.Marvell88F6192, ByVal ComponnentName As String) As Integer
    For Each mvComponent As DupliDisk5.Component In Device.Components
      If mvComponent.Name = "Sheeva CPU" Then
        Return mvComponent.Index
      End If
    Next
    Return -1
  End Function

  ''' <summary>
  ''' Returns the enum member's name, or its number when the value has no named member.
  ''' </summary>
  Private Function GetAtribuate(ByVal Attribuate As DupliDisk5.mvAttribuate) As String
    Return Attribuate.ToString
  End Function

  ''' <summary>
  ''' Maps the low 16 bits of a size field to a label by testing from bit 15 downward, so the
  ''' highest set bit wins. For Size = 0x30 the highest set bit is 32, giving "4[MB]". With none of
  ''' these bits set no branch returns and the function yields Nothing.
  ''' </summary>
  Private Function GetMemorySpaceSize(ByVal Size As UInt32) As String
    If (Size And 32768UL) <> 0 Then
      Return "4[GB]"
    ElseIf (Size And 16384UL) <> 0 Then
      Return "2[GB]"
    ElseIf (Size And 8192UL) <> 0 Then
      Return "1[GB]"
    ElseIf (Size And 4096UL) <> 0 Then
      Return "512[MB]"
    ElseIf (Size And 2048UL) <> 0 Then
      Return "256[MB]"
    ElseIf (Size And 1024UL) <> 0 Then
      Return "128[MB]"
    ElseIf (Size And 512UL) <> 0 Then
      Return "64[MB]"
    ElseIf (Size And 256UL) <> 0 Then
      Return "32[MB]"
    ElseIf (Size And 128UL) <> 0 Then
      Return "16[MB]"
    ElseIf (Size And 64UL) <> 0 Then
      Return "8[MB]"
    ElseIf (Size And 32UL) <> 0 Then
      Return "4[MB]"
    ElseIf (Size And 16UL) <> 0 Then
      Return "2[MB]"
    ElseIf (Size And 8UL) <> 0 Then
      Return "1[MB]"
    ElseIf (Size And 4UL) <> 0 Then
      Return "512[KB]"
    ElseIf (Size And 2UL) <> 0 Then
      Return "128[KB]"
    ElseIf (Size And 1UL) <> 0 Then
      Return "64[KB]"
    End If

  End Function
#End Region

#Region "ProcessDevicesInfo "
  ''' <summary>
  ''' Reads tab-separated lines until one whose first field is ":END" or the end of the file.
  ''' Component.Registers must already be a list.
  ''' </summary>
  Private Sub ProcessNextComponent(ByVal reader As System.IO.StreamReader, ByRef Component As DupliDisk5.Component)
    Dim Line As String = ""
    ' One Register variable serves every entry; the catch path reuses the Adress and Index left by
    ' the previous entry.
    Dim Register As New DupliDisk5.MvRegister
    ' Counts parsed ":REGISTER" lines and becomes each new register's Index, so indexes run 0, 1,
    ' 2 in file order.
    Dim index As Integer = 0
    Do

      Try
        Line = reader.ReadLine
        ' ReadLine returns Nothing at end of stream, which ends the component even without an
        ' ":END" line.
        If Line Is Nothing Then
          Exit Do
        End If
        ' Tab-separated fields: the marker first, then the name, then for registers the address.
        Dim Fiels() As String = Line.Split(vbTab)
        Select Case Fiels(0)
          ' ":START" lines are accepted and ignored.
          Case ":START"

          Case ":END"
            Exit Do
          Case ":NAME"
            Component.Name = Fiels(1)
          Case ":DESCRIPTION"
            Component.Description = Fiels(1)
          Case ":REGISTER"

            Register.Name = Fiels(1)
            ' The address is parsed as hexadecimal without a 0x prefix; a field of "1F00" gives
            ' 0x1F00 (7936).
            Register.Adress = Long.Parse(Fiels(2), Globalization.NumberStyles.HexNumber)
            ' Values start empty; GetDeviceMemoryMap fills them from the device.
            Register.value = Nothing
            Register.Index = index
            Component.Registers.Add(Register)
            index += 1
        End Select
      Catch ex As Exception
        ' A line that fails to parse, or a marker missing its second field, is still kept as a
        ' register named by the whole raw line, so it appears in the list instead of vanishing;
        ' the index counter is not advanced.
        Register.Name = Line
        Component.Registers.Add(Register)
      End Try

    Loop

  End Sub
#End Region

#Region "AddComponents"
  ''' <summary>
  ''' Creates one ribbon-style button for a component, labelled with its name, wires the four
  ''' peripheral mouse handlers, gives it a context menu with an "Update" item, and adds it to the
  ''' UGBPheripiral panel that Init clears.
  ''' </summary>
  Private Sub AddComponents(ByVal Component As DupliDisk5.Component)
    Dim but As New UltraButton
    but.Text = Component.Name
    but.Appearance.ImageVAlign = VAlign.Top
    but.Appearance.ImageHAlign = HAlign.Center
    but.Appearance.TextHAlign = HAlign.Center
    but.Appearance.TextVAlign = VAlign.Bottom
    but.ImageSize = New System.Drawing.Size(48, 40)
    but.Size = New System.Drawing.Size(100, 80)
    but.UseOsThemes = Infragistics.Win.DefaultableBoolean.False

    but.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
    AddHandler but.MouseDown, AddressOf Peripheral_MouseDown
    AddHandler but.MouseEnter, AddressOf Peripheral_MouseEnter
    AddHandler but.MouseLeave, AddressOf Peripheral_MouseLeave
    AddHandler but.MouseClick, AddressOf Peripheral_MouseClick

    but.ContextMenuStrip = New ContextMenuStrip
    ' Both the menu and its item carry the button in Tag, so a handler can tell which peripheral
    ' the menu was opened from.
    but.ContextMenuStrip.Tag = but
    but.ContextMenuStrip.Items.Clear()

    but.ContextMenuStrip.Items.Add("Update", Nothing, AddressOf UpdateRegistersValues).Tag = but

    UGBPheripiral.Controls.Add(but)

  End Sub

  ''' <summary>
  ''' Handler for the "Update" context menu item; it shows a message box.
  ''' </summary>
  Private Sub UpdateRegistersValues(ByVal sender As Object, ByVal e As EventArgs)
    MsgBox("aaaa")
  End Sub

#End Region

#Region "Peripherals_MouseEvents"
  ''' <summary>
  ''' A left press resets the border and then applies the highlight, so only the highlight colors
  ''' remain; other buttons leave the border as it is.
  ''' </summary>
  Private Sub Peripheral_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = Windows.Forms.MouseButtons.Left Then
      Dim Peripheral As UltraButton = sender

      ResetButtonControlBorder(Peripheral)
      HighlightButtonControlBorder(Peripheral)
    End If


  End Sub

  Private Sub Peripheral_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
    HotTrackButtonControlBorder(sender)
  End Sub

  ''' <summary>
  ''' Leaving the button clears the border, including a highlight set by a press.
  ''' </summary>
  Private Sub Peripheral_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
    ResetButtonControlBorder(sender)
  End Sub

  ''' <summary>
  ''' Shows the clicked peripheral's data. The grid is rebound and its columns laid out first,
  ''' because the fill code below writes into the data source that layout just bound; the button
  ''' text selects both the layout and the fill.
  ''' </summary>
  Private Sub Peripheral_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim Peripheral As UltraButton = sender

    IntializeUgrRegistersLayOut(Peripheral)

    ' The windows source is cleared for every peripheral, not only for "WINDOWS", so stale window
    ' rows never survive a switch.
    UDSMvWindows.Rows.Clear()

    Label2.Text = Peripheral.Text

    Select Case Peripheral.Text
      Case "Sheeva CPU"
        UdsRegisters.Rows.Clear()
        Dim ComponnentIndex As Integer = GetMvComponentIndex(Marvell88F6192, "Sheeva CPU")
        For Each reg As DupliDisk5.MvRegister In Marvell88F6192.Components(ComponnentIndex).Registers
          Dim row As UltraDataRow = UdsRegisters.Rows.Add
          ' The "#" cell uses the grid's row count minus one at the moment the row is added.
          row("#") = UgrRegisters.Rows.Count - 1
          ' Format with "X8" gives eight uppercase hex digits, so 0x1F00 shows as 00001F00.
          row("Offset") = String.Format("{0}", Format(reg.Adress, "X8"))
          row("Value") = String.Format("{0}", Format(reg.value, "X8"))
          row("Description") = reg.Name
        Next

      Case "WINDOWS"

        ' Lists the windows GetDeviceMemoryMap last built; the list is not refreshed here.
        For Each Window As DupliDisk5.mvWindow In Marvell88F6192.Windows
          Dim row As UltraDataRow = UDSMvWindows.Rows.Add
          row("Window #") = UgrRegisters.Rows.Count - 1
          row("Address") = String.Format("{0}", Format(Window.Address, "X8"))
          row("Control") = String.Format("{0}", Format(Window.ControlReg, "X8"))
          row("Base") = String.Format("{0}", Format(Window.BaseReg, "X8"))
          row("ReMap Low") = String.Format("{0}", Format(Window.ReMapLowReg, "X8"))
          row("ReMap High") = String.Format("{0}", Format(Window.ReMapHighReg, "X8"))
          row("Description") = Window.Description
        Next
      Case "SPI"

        ' For SPI the register rows come from UpdateRegistersStructure; then the memory buffer is
        ' read and decoded as a boot ROM header into the UTSystem tree.
        UpdateRegistersStructure(DupliDisk5.mv6192MemberInfo.SPI, "Spi Registers")

        Dim buffer(1024) As Byte
        Dim index As Integer = 0
        Dim disk As New DupliDisk5
        disk.ReadBuffer(DupliDisk5.Buffers.Memory, buffer(0), Nothing)
        ViewBootRomHeadr(UTSystem, buffer)

      Case "SATA"
        UpdateRegistersStructure(DupliDisk5.mv6192MemberInfo.SATA, "Sata Registers")

      Case "UART"

    End Select
    ' Records the last peripheral shown in the grid's Tag.
    UgrRegisters.Tag = Peripheral
  End Sub
#End Region


#Region "UgrRegistersInitializeLayOut"
  ''' <summary>
  ''' Binds UgrRegisters to the data source for the peripheral and fixes column widths and order;
  ''' the column keys used here must exist in the bound source. Texts without a case, including
  ''' "UART" and "SATA", leave the previous binding in place.
  ''' </summary>
  Private Sub IntializeUgrRegistersLayOut(ByVal Peripheral As UltraButton)
    Select Case Peripheral.Text
      Case "Sheeva CPU"
        'UdsRegisters
        UgrRegisters.DataSource = UdsRegisters
        ' Width and MaxWidth together pin "#" to 40 pixels.
        UgrRegisters.DisplayLayout.Bands(0).Columns("#").Width = 40
        UgrRegisters.DisplayLayout.Bands(0).Columns("#").MaxWidth = 40
        UgrRegisters.DisplayLayout.Bands(0).Columns("#").Header.VisiblePosition = 0

        UgrRegisters.DisplayLayout.Bands(0).Columns("Offset").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Offset").MaxWidth = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 1

        UgrRegisters.DisplayLayout.Bands(0).Columns("Value").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Value").MaxWidth = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Value").Header.VisiblePosition = 2

        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").Header.VisiblePosition = 3

      Case "WINDOWS"
        'UDSMvWindows
        UgrRegisters.DataSource = UDSMvWindows

        UgrRegisters.DisplayLayout.Bands(0).Columns("Window #").Width = 40
        UgrRegisters.DisplayLayout.Bands(0).Columns("Window #").Header.VisiblePosition = 0

        UgrRegisters.DisplayLayout.Bands(0).Columns("Address").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Address").Header.VisiblePosition = 1

        UgrRegisters.DisplayLayout.Bands(0).Columns("Control").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Control").Header.VisiblePosition = 2

        UgrRegisters.DisplayLayout.Bands(0).Columns("Base").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Base").Header.VisiblePosition = 3

        UgrRegisters.DisplayLayout.Bands(0).Columns("ReMap Low").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("ReMap Low").Header.VisiblePosition = 4

        UgrRegisters.DisplayLayout.Bands(0).Columns("ReMap High").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("ReMap High").Header.VisiblePosition = 5

        ' Description only gets a 240-pixel minimum, leaving its width otherwise free.
        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").MinWidth = 240
        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").Header.VisiblePosition = 6

      Case "UART"

      Case "SPI"
        ' SPI shares the register source with "Sheeva CPU" but sets no MaxWidth, so its columns
        ' keep their own maximums.
        UgrRegisters.DataSource = UdsRegisters

        UgrRegisters.DisplayLayout.Bands(0).Columns("#").Width = 40
        UgrRegisters.DisplayLayout.Bands(0).Columns("#").Header.VisiblePosition = 0

        UgrRegisters.DisplayLayout.Bands(0).Columns("Offset").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 1

        UgrRegisters.DisplayLayout.Bands(0).Columns("Value").Width = 80
        UgrRegisters.DisplayLayout.Bands(0).Columns("Value").Header.VisiblePosition = 2

        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").MinWidth = 240
        UgrRegisters.DisplayLayout.Bands(0).Columns("Description").Header.VisiblePosition = 3

    End Select
  End Sub
#End Region

#Region "ButtonControl Border Appereances"

  ''' <summary>
  ''' Border for a pressed peripheral button; both border colors get the same value so the border is
  ''' drawn in one color.
  ''' </summary>
  Private Sub HighlightButtonControlBorder(ByRef button As UltraButton)
    button.Appearance.BorderColor = Color.FromArgb(31, 204, 37)
    button.Appearance.BorderColor2 = Color.FromArgb(31, 204, 37)
  End Sub

  ''' <summary>
  ''' Hover border, applied by Peripheral_MouseEnter.
  ''' </summary>
  Private Sub HotTrackButtonControlBorder(ByRef button As UltraButton)
    button.Appearance.BorderColor = Color.FromArgb(19, 128, 29)
    button.Appearance.BorderColor2 = Color.FromArgb(19, 128, 29)
  End Sub

  ''' <summary>
  ''' Assigning Nothing sets Color.Empty, removing the explicit border colors set by the other two
  ''' helpers.
  ''' </summary>
  Private Sub ResetButtonControlBorder(ByRef button As UltraButton)

    button.Appearance.BorderColor = Nothing
    button.Appearance.BorderColor2 = Nothing
  End Sub
#End Region

#Region "View System Information"
  ''' <summary>
  ''' Rebuilds the system tree from MySysInfo each time the System menu item is chosen.
  ''' </summary>
  Private Sub SystemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemToolStripMenuItem.Click

    UTSystem.Nodes.Clear()
    ViewSystemInformation(UTSystem)

  End Sub


  ''' <summary>
  ''' Builds one top-level node per device with a fixed Configuration Info and startup branch; only
  ''' Start Signature gets a value child, the other startup items are labels.
  ''' </summary>
  Private Sub ViewSystemInformation(ByVal tree As UltraTree)
    tree.DataSource = Nothing
    tree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Standard
    tree.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.OptionButton
    tree.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Default

    tree.ExpansionIndicatorColor = Color.Blue

    tree.Nodes.Clear()

    For i = 0 To MySysInfo.Devices.Length - 1
      Dim node_ As UltraTreeNode
      ' The key "Devices-i" is also the initial text; the text is then replaced and the key is
      ' kept in Tag as well.
      node_ = tree.Nodes.Add(String.Format("Devices-{0}", i))
      node_.Text = String.Format("aaaaaaa-{0}", i)
      node_.Tag = String.Format("Devices-{0}", i)
      node_.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.OptionButton
      node_.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
      node_.Override.NodeAppearance.ForeColor = Color.DarkOliveGreen

      Dim ConfigNode As UltraTreeNode = node_.Nodes.Add("Configuration Info")
      ConfigNode.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
      ConfigNode.Override.NodeAppearance.ForeColor = Color.Blue

      Dim StartupValueNode As UltraTreeNode = ConfigNode.Nodes.Add("Stratup Values")
      StartupValueNode.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
      StartupValueNode.Override.NodeAppearance.ForeColor = Color.Red
      Dim StartSignature As UltraTreeNode = StartupValueNode.Nodes.Add("Start Signature")

      ' Hex prints the signature without leading zeros.
      StartSignature.Nodes.Add(Hex(MySysInfo.Devices(i).DupliInfo.Configuration.StartSignature))
      StartupValueNode.Nodes.Add("Product Code")
      StartupValueNode.Nodes.Add("Serial Port Baud Rate")
      StartupValueNode.Nodes.Add("Lazy Drive Deleay")
      StartupValueNode.Nodes.Add("Beep After Cold Boot Failure")
      StartupValueNode.Nodes.Add("Beep After Cold Boot Single")
      StartupValueNode.Nodes.Add("Switch Channel Soft Error")
      StartupValueNode.Nodes.Add("Fail Drive For Soft Error")
      StartupValueNode.Nodes.Add("Boot Sector Protection")
      StartupValueNode.Nodes.Add("Minimum Time Before Turnning Buzzer Off")

      For x = 0 To MySysInfo.Devices(i).DupliInfo.Configuration.Startup.Adapters - 1

      Next x

    Next

  End Sub

#End Region


#Region "Update DupliPtr Structure"
  ''' <summary>
  ''' Reads the DupliPtr buffer once and rebuilds the status grid from it, one row per field, plus
  ''' the system time label. Each field's byte offset comes from GetDupliPtrBufferMemberOffset, and
  ''' most fields are shown as a single byte in hex.
  ''' </summary>
  Public Sub UpdateDupliPtrStructure()
    Dim Buffer(1024) As Byte
    Dim disk As New DupliDisk5
    ' A single read feeds every row, so all values come from the same snapshot.
    disk.ReadBuffer(DupliDisk5.Buffers.DupliPtr, Buffer(0), Nothing)
    Dim Offset As Integer


    Try

      ' Cleared first so each refresh, including timer ones, replaces the rows instead of
      ' appending.
      UdsDupliPtr.Rows.Clear()

      Dim row As UltraDataRow = UdsDupliPtr.Rows.Add
      row("Item") = "Rebuild Status"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_RebuildStatus)
      ' Hex of a byte has no leading zero: 0x05 shows as "5".
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "CurrentDuplicationPercent"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_CurrentDuplicationPercent)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Percent"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Percent)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Duplication Mode"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_DuplicationMode)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Requested Targets"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Targets)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Actual Targets Targets"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_ActualTargets)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Ereaser"

      Offset = GetDupliPtrBufferMemberOffset(7)

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Eraser_Status"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Eraser_Status)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "EreasingMode"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Eraser_EreasingMode)
      row("Value") = Hex(Buffer(Offset))


      row = UdsDupliPtr.Rows.Add
      row("Item") = "Eraser_Targets"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Eraser_Targets)
      row("Value") = Hex(Buffer(Offset))

      row = UdsDupliPtr.Rows.Add
      row("Item") = "Eraser_ActualTargets"
      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Eraser_ActualTargets)
      row("Value") = Hex(Buffer(Offset))

      ' Sixteen phase bytes lie one after another from the DupliPtr_Phases offset; each row shows
      ' its position and byte, so phase 3 holding 0x0A gives "3=A ".
      For i = 0 To 15
        row = UdsDupliPtr.Rows.Add
        row("Item") = String.Format("Phase - {0}", i)
        Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_Phases)
        row("Value") = String.Format("{0}={1} ", i, Hex(Buffer(Offset + i)))
      Next

      Offset = GetDupliPtrBufferMemberOffset(DupliDisk5.DupliPtrMemberInfo.DupliPtr_RTC)
      ' Three consecutive bytes from the RTC offset are printed in hex and joined by colons; bytes
      ' 0x12, 0x34, 0x56 give "System Time: 12:34:56".
      lblSystemTime.Text = String.Format("System Time: {0}:{1}:{2}", Hex(Buffer(Offset)), Hex(Buffer(Offset + 1)), Hex(Buffer(Offset + 2)))
    Catch ex As Exception
      ' Any exception, such as an offset past the 1025-byte buffer, is reported in a message box;
      ' rows added before it stay in the grid.
      MsgBox(ex.Message)
    End Try
  End Sub
#End Region

#Region "Update SerialPorts Structure"
  ''' <summary>
  ''' Shows eight 32-bit words from the register buffer, starting at the SerialPorts offset that
  ''' Getmv6192MemberOffset returns.
  ''' </summary>
  Private Sub UpdateSerialPortsStructure()
    Dim Buffer(1024) As Byte
    Dim disk As New DupliDisk5
    Dim Offset As Integer = 0
    disk.ReadBuffer(DupliDisk5.Buffers.Registers, Buffer(0), Nothing)
    Offset = DupliDisk5.Getmv6192MemberOffset(DupliDisk5.mv6192MemberInfo.SerialPorts)

    LblViewType.Text = "Serial Port Registers"
    UdsRegisters.Rows.Clear()
    Dim value As UInt32

    For i = 0 To 7
      Dim row As UltraDataRow = UdsRegisters.Rows.Add
      ' The "offset" cell is the byte position inside the read buffer; with a start of 0x40 the
      ' rows read 40, 44, ... 5C.
      row("offset") = Hex(Offset)
      value = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
      row("Value") = Hex(value)

      Offset += 4

    Next
  End Sub
#End Region

#Region "View Serial Port DMA Transfer"
  ''' <summary>
  ''' Sets the view to start at offset zero and cover the whole buffer at byte granularity, then
  ''' passes the buffer to FillHexEditorData.
  ''' </summary>
  Public Sub ViewSerialPortRevivedData(ByRef Buffer() As Byte)
    ViewInfo.Offset = 0
    ViewInfo.DataSizeToView = Buffer.Length
    ViewInfo.GridSize = Enums.GridSize.Bytes
    FillHexEditorData(Buffer)
  End Sub
#End Region

#Region "ugrMemoryHex Event methods"
  Private Sub ugrHexEditor_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
  End Sub
#End Region

#Region "FillHexEditorData"
  Public Sub FillHexEditorData(ByRef Buffer() As Byte, Optional ByRef Editor As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing)

  End Sub
#End Region

#Region "HexNumber,AsciiNumber Convertions "
  ''' <summary>
  ''' Pads a byte's hex text to two digits: 10 gives "0A" and 200 gives "C8". A byte never needs
  ''' more than two digits, so one case always matches.
  ''' </summary>
  Public Function GetHexNumber(ByVal value As Byte) As String
    Dim hexValue As String = Hex(value)

    Select Case hexValue.Length
      Case 1
        Return String.Format("0{0}", hexValue)

      Case 2
        Return String.Format("{0}", hexValue)
    End Select
  End Function

  ''' <summary>
  ''' Pads the hex text of an offset to 14 digits; 0x1A3 gives "000000000001A3". Values needing more
  ''' than eight hex digits match no case and return Nothing.
  ''' </summary>
  Public Function GetHexOffset(ByVal value As UInt64) As String
    Dim offset As String = Hex(value)

    Select Case offset.Length
      Case 1
        Return String.Format("0000000000000{0}", offset)
      Case 2
        Return String.Format("000000000000{0}", offset)
      Case 3
        Return String.Format("00000000000{0}", offset)
      Case 4
        Return String.Format("0000000000{0}", offset)
      Case 5
        Return String.Format("000000000{0}", offset)
      Case 6
        Return String.Format("00000000{0}", offset)
      Case 7
        Return String.Format("0000000{0}", offset)
      Case 8
        Return String.Format("000000{0}", offset)
    End Select
  End Function

  ''' <summary>
  ''' Returns a printable character for a hex dump column, or "." for control codes and the ranges
  ''' 127–144 and 173–255. Bytes 32–126 and 145–172 go through Chr, which uses the current ANSI code
  ''' page above 127; 65 gives "A" and 10 gives ".".
  ''' </summary>
  Public Function Valid_Char(ByVal Ascii As Byte) As String

    Dim value As String = ""

    Select Case Ascii And &HFF
      Case 0 To 31
        value = "."

      Case 32 To 126
        value = Chr(Ascii)

      Case 127 To 144
        value = "."

      Case 145 To 172
        value = Chr(Ascii)

      Case 173 To 179
        value = "."

      Case 180 To 255
        value = "."

    End Select

    Return value
  End Function
#End Region

#Region "Timer "
  ''' <summary>
  ''' Each tick re-reads the DupliPtr buffer; the interval is set in Init.
  ''' </summary>
  Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
    UpdateDupliPtrStructure()

  End Sub

  Private Sub ManulayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManulayToolStripMenuItem.Click

    UpdateDupliPtrStructure()
  End Sub

  ''' <summary>
  ''' Starts periodic refresh and refreshes once right away so the grid does not wait for the first
  ''' tick.
  ''' </summary>
  Private Sub AutomaticlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticlyToolStripMenuItem.Click

    TimerUpdate.Start()
    UpdateDupliPtrStructure()
  End Sub

  ''' <summary>
  ''' Switches the register grid to the eight serial port words.
  ''' </summary>
  Private Sub SerialPortsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialPortsToolStripMenuItem.Click

    UpdateSerialPortsStructure()

  End Sub

#End Region

  ''' <summary>
  ''' Because this can run more than once, the old context menu is unhooked and disposed before a
  ''' new one replaces it, so Opening handlers do not pile up across rebinds.
  ''' </summary>
  Private Sub UgrRegisters_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UgrRegisters.InitializeLayout
    e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
    e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
    UgrRegisters.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
    If UgrRegisters.ContextMenuStrip IsNot Nothing Then
      RemoveHandler UgrRegisters.ContextMenuStrip.Opening, AddressOf UgrRegisters_Openning
      UgrRegisters.ContextMenuStrip.Dispose()
    End If
    UgrRegisters.ContextMenuStrip = New ContextMenuStrip

    AddHandler UgrRegisters.ContextMenuStrip.Opening, AddressOf UgrRegisters_Openning

  End Sub

  ''' <summary>
  ''' Fixed, borderless layout for the DupliPtr grid; sorting is disabled on both columns so rows
  ''' keep the order in which UpdateDupliPtrStructure adds them.
  ''' </summary>
  Private Sub ugrDupliPtr_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrDupliPtr.InitializeLayout


    e.Layout.Bands(0).Override.BorderStyleCell = UIElementBorderStyle.None
    e.Layout.Bands(0).Override.BorderStyleFilterRow = UIElementBorderStyle.None
    e.Layout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
    e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
    e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
    ugrDupliPtr.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button

    e.Layout.Bands(0).Columns("Item").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
    e.Layout.Bands(0).Columns("Value").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

  End Sub


#Region "Openning Event"
  ''' <summary>
  ''' Decides whether the grid's context menu may open: the point under the mouse must be a cell of
  ''' a data row whose index lies within Marvell88F6192.Windows, otherwise Opening is cancelled.
  ''' </summary>
  Private Sub UgrRegisters_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    Dim Obj As Object = sender.GetType

    ' Control.MousePosition is in screen coordinates, so it is converted to grid client
    ' coordinates before hit testing.
    Dim pnt As Point = Me.UgrRegisters.PointToClient(Control.MousePosition)

    Dim uie As UIElement = Me.UgrRegisters.DisplayLayout.UIElement.ElementFromPoint(New Point(pnt.X, pnt.Y))

    Dim cell As UltraGridCell = Nothing

    ' Over a header or empty area the element is not a cell, so the cast from SelectableItem
    ' fails, or uie is Nothing; either exception cancels the menu.
    Try
      cell = uie.SelectableItem
    Catch ex As Exception
      e.Cancel = True
      Return
    End Try


    Dim row As UltraGridRow
    ' A Nothing cell throws here, which also cancels the menu.
    Try
      row = cell.Row
    Catch ex As Exception
      e.Cancel = True
      Return
    End Try


    ' Index -1 means a row outside the data; an index at or past Windows.Count has no matching
    ' window.
    If row.Index = -1 OrElse row.Index >= Marvell88F6192.Windows.Count Then
      e.Cancel = True
      Return
    End If

    Dim baseReg = Marvell88F6192.Windows(row.Index).BaseReg

  End Sub
#End Region

  ''' <summary>
  ''' Calls ResetSerialPort on a new DupliDisk5 instance.
  ''' </summary>
  Private Sub Uart0ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Uart0ToolStripMenuItem.Click

    Dim dd As New DupliDisk5

    dd.ResetSerialPort()

  End Sub

  Private Sub ReadChunkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadChunkToolStripMenuItem.Click
  End Sub

  ''' <summary>
  ''' Dumps the read chunk and then each of four write chunks into the register grid. Every field is
  ''' a 32-bit value at the byte offset GetDupliChunkMemberOffset gives for its ChunkMemberInfo
  ''' selector, and the same offsets serve both chunk kinds.
  ''' </summary>
  Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
    Dim Buffer(1024) As Byte
    Dim value As UInt32
    Dim TypeInfo As ChunkTypes
    Dim disk As New DupliDisk5
    Dim Offset As Integer = 0
    ' The read chunk is read once; the same buffer is later overwritten by each write chunk.
    disk.ReadBuffer(DupliDisk5.Buffers.ReadChunks, Buffer(0), Nothing)

    LblViewType.Text = "Read Chunk"

    UdsRegisters.Rows.Clear()

    ' Binds the grid directly rather than through IntializeUgrRegistersLayOut.
    UgrRegisters.DataSource = UdsRegisters

    Dim row As UltraDataRow

    row = UdsRegisters.Rows.Add
    ' In this view the "Offset" column carries the field name.
    row("Offset") = "Chunk ID"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkID)
    row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))


    row = UdsRegisters.Rows.Add
    row("Offset") = "Chunk Number"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkNumber)
    row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))


    row = UdsRegisters.Rows.Add
    row("Offset") = "Disk Mask"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.DiskMask)
    row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))

    row = UdsRegisters.Rows.Add
    row("Offset") = "Chunk Type"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkType)
    ' The 32-bit value is cast to ChunkTypes, so 0 shows "Read", 1 shows "Write" and any other
    ' value shows its number.
    TypeInfo = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
    row("Value") = TypeInfo.ToString


    row = UdsRegisters.Rows.Add
    row("Offset") = "Chunk Status"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.Status)
    value = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
    ' The read chunk's status is shown as a plain decimal number, while the write chunk statuses
    ' below go through TranslateStatus.
    row("Value") = value

    row = UdsRegisters.Rows.Add
    row("Offset") = "Command Completed"
    Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.CommandCompleted)
    row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))

    ' Each write chunk is fetched by passing its number 0–3 as the last ReadBuffer argument; the
    ' 100 ms sleep before each read runs on the UI thread, so the loop holds the form for at least
    ' 400 ms.
    For i = 0 To 3
      Threading.Thread.Sleep(100)

      disk.ReadBuffer(DupliDisk5.Buffers.WriteChunks, Buffer(0), i)

      row = UdsRegisters.Rows.Add
      ' A label row with no value separates each write chunk.
      row("Offset") = String.Format("Write Chunk {0}", i)

      row = UdsRegisters.Rows.Add
      row("Offset") = "Chunk ID"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkID)
      row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))


      row = UdsRegisters.Rows.Add
      row("Offset") = "Chunk Number"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkNumber)
      row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))


      row = UdsRegisters.Rows.Add
      row("Offset") = "Disk Mask"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.DiskMask)
      row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))

      row = UdsRegisters.Rows.Add
      row("Offset") = "Chunk Type"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.ChunkType)
      ' The value passes through its hex text before CInt, so 0 and 1 still map to Read and Write,
      ' while 0x10 becomes the text "10" and then the number 10.
      TypeInfo = CInt(Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))))
      row("Value") = TypeInfo.ToString


      row = UdsRegisters.Rows.Add
      row("Offset") = "Chunk Status"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.Status)
      value = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
      row("Value") = TranslateStatus(value)

      row = UdsRegisters.Rows.Add
      row("Offset") = "Command Completed"
      Offset = GetDupliChunkMemberOffset(ChunkMemberInfo.CommandCompleted)
      row("Value") = Hex(ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3)))

      ' Empty trailing row as a visual separator between chunks.
      row = UdsRegisters.Rows.Add

    Next

  End Sub

  ''' <summary>
  ''' Maps a chunk status to text. The parameter is typed ChunkTypes but compared with ChunkStatus
  ''' values, which works because both are Integer enums; 0x5A gives "Read Complete". Any other
  ''' value is returned as its number in text.
  ''' </summary>
  Private Function TranslateStatus(ByVal value As ChunkTypes) As String
    Select Case value
      Case ChunkStatus.FreeChunk
        Return "Free"
      Case ChunkStatus.BusyChunk
        Return "Busy"
      Case ChunkStatus.ReadComplete
        Return "Read Complete"
      Case ChunkStatus.WriteInProgress
        Return "WriteInProgress"
      Case ChunkStatus.WriteCompleted
        Return "Write Completed"
      Case ChunkStatus.RetryChunk
        Return "Retry"
      Case Else
        Return value
    End Select

  End Function

  Private Sub WriteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteToolStripMenuItem.Click


  End Sub

  ''' <summary>
  ''' Sends a get-erasing-status command over the serial protocol and reads the eraser status byte
  ''' and 32 target bytes from the reply.
  ''' </summary>
  Private Sub EresaerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EresaerToolStripMenuItem.Click
    Dim replyBuffer(512), buffer(16) As Byte
    Dim Target As Byte = 0
    Dim Status As Enums.EzImageStatus
    Dim StatusValue As Integer = 0
    Dim Offset As Integer
    Dim ActualTargets(31) As Integer
    Dim DD5 As New DupliDisk5.DD5Command
    ' A null character converts to byte 0, so Volume is 0.
    Dim LineToFill As Char = vbNullChar
    DD5.Channel = 0
    DD5.Port = 0
    DD5.Volume = Convert.ToByte(LineToFill)
    DD5.DeviceIndex = Target
    DD5.CommandCode = DupliDisk5.MIVEZO_Commands.DD5_EreaseDrives
    DD5.SubCommandCode = DupliDisk5.DD5_EreaseChannel_Sub.Get_Ereasing_Status
    DD5.Aplication = 0
    DD5.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
    DD5.Adapter = 0

    ' The command header fills the first nine bytes of a 17-byte buffer in this order; the
    ' remaining bytes stay zero.
    buffer(0) = DD5.Adapter
    buffer(1) = DD5.Channel
    buffer(2) = DD5.Port
    buffer(3) = DD5.Volume
    buffer(4) = DD5.DeviceIndex
    buffer(5) = DD5.CommandCode
    buffer(6) = DD5.SubCommandCode
    buffer(7) = DD5.Aplication
    buffer(8) = DD5.Protocol

    Dim disk As New DupliDisk5

    StatusValue = disk.SendDD5Command(buffer, replyBuffer(0), 0, 0)

    ' A nonzero return from SendDD5Command ends the handler before the reply is read.
    If StatusValue Then
      Return
    End If

    Offset = DupliDisk5.GetUtiltyBufferMemberOffset(DupliDisk5.UtilityMemberInfo.Eraser_Status)

    ' Status is one reply byte at the Eraser_Status offset.
    Status = replyBuffer(Offset)

    StatusValue = Status

    Offset = DupliDisk5.GetUtiltyBufferMemberOffset(43)

    ' Copies 32 consecutive reply bytes, one per target, starting at the offset returned for
    ' selector 43.
    For X = 0 To 31
      ActualTargets(X) = replyBuffer(Offset + X)
    Next

  End Sub

  ''' <summary>
  ''' Same register view as the SPI peripheral button, without the boot header tree.
  ''' </summary>
  Private Sub SPIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPIToolStripMenuItem.Click

    UpdateRegistersStructure(DupliDisk5.mv6192MemberInfo.SPI, "Spi Registers")

  End Sub

#Region "Update Registers Structures "
  ''' <summary>
  ''' Requests the registers of the component whose name equals RegType's enum name, then lists the
  ''' block the reply holds for RegType. The request uses the same address/zero slot pairs as
  ''' GetDeviceMemoryMap; if no component name matches, every request slot stays zero.
  ''' </summary>
  Private Sub UpdateRegistersStructure(ByVal RegType As DupliDisk5.mv6192MemberInfo, ByVal Header As String)
    Dim DataAddress(512) As UInt32
    Dim buffer(2048) As Byte
    Dim offset As Integer = 0
    Dim disk As New DupliDisk5

    Array.Clear(buffer, 0, buffer.Length - 1)

    For Each reg As DupliDisk5.Component In Marvell88F6192.Components
      If reg.Name = RegType.ToString() Then
        For Each R As DupliDisk5.MvRegister In reg.Registers
          DataAddress(R.Index * 2) = R.Adress
          DataAddress(R.Index * 2 + 1) = Nothing
        Next
        ' Only the first matching component is used.
        Exit For
      End If
    Next

    ' Serialized with a count of 128 and exchanged through the Registers buffer; the reply is then
    ' read from the same byte buffer.
    DupliDisk5.CopyUlongBufferToByteBuffer(DataAddress(0), buffer(0), 128)
    disk.ReadBuffer(DupliDisk5.Buffers.Registers, buffer(0), Nothing)

    ' At the RegType offset the reply holds a 4-byte starting register address, a 4-byte word
    ' count, and then that many 4-byte values.
    offset = DupliDisk5.Getmv6192MemberOffset(RegType)

    Dim RegisterOffset As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))

    offset += 4

    Dim AddressSpace As Integer = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
    LblViewType.Text = Header

    offset += 4
    UdsRegisters.Rows.Clear()
    Dim value As UInt32
    ' Each row pairs a value with an address 4 bytes past the previous one: start 0x10600 and
    ' count 3 give rows 0x00010600, 0x00010604 and 0x00010608. A count of zero leaves the grid
    ' empty.
    For i = 0 To AddressSpace - 1
      Dim row As UltraDataRow = UdsRegisters.Rows.Add
      row("#") = UgrRegisters.Rows.Count
      row("offset") = String.Format("0x{0}", Format(RegisterOffset, "X8"))
      value = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
      row("Value") = String.Format("0x{0}", Format(value, "X8"))
      offset += 4
      RegisterOffset += 4
    Next
  End Sub
#End Region

#Region "WindowsMaping"
  Private Sub WindowsMapingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsMapingToolStripMenuItem.Click
    GetMemoryWindows()
  End Sub

  ''' <summary>
  ''' Lists the address-decoding windows found in the Registers buffer at the Windows offset: a
  ''' starting address, a window count, then four 32-bit words per window (control, base, remap low,
  ''' remap high).
  ''' </summary>
  Private Sub GetMemoryWindows()

    Dim buffer(1024) As Byte
    Dim offset As Integer = 0
    Dim disk As New DupliDisk5
    ' No request addresses are prepared here; the buffer is read as returned.
    disk.ReadBuffer(DupliDisk5.Buffers.Registers, buffer(0), Nothing)
    offset = DupliDisk5.Getmv6192MemberOffset(DupliDisk5.mv6192MemberInfo.Windows)
    Dim RegisterOffset As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))

    offset += 4

    Dim AddressSpace As Integer = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
    Label2.Text = "Windows Maping"

    offset += 4
    LBMemoryMap.Items.Clear()


    For i = 0 To AddressSpace - 1
      Dim ControlReg As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
      offset += 4
      Dim Base As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
      offset += 4
      Dim RemapL As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))
      offset += 4
      Dim RemapH As UInt32 = ConvertToLong(buffer(offset), buffer(offset + 1), buffer(offset + 2), buffer(offset + 3))

      ' Format "X5" pads the address to at least five hex digits.
      LBMemoryMap.Items.Add(String.Format("Window({0} at 0x{5}) - Control Reg: 0x{1} Base Reg: 0x{2} ReMap Low: {3} ReMap High: {4}", i, Format(ControlReg, "X8"), Format(Base, "X8"), Format(RemapL, "X8"), Format(RemapH, "X8"), Format(RegisterOffset, "X5")))

      offset += 4
      ' Each window occupies 16 bytes of register space, so with a start of 0x20000 window 1 is
      ' shown at 0x20010.
      RegisterOffset += 16
    Next

  End Sub
#End Region


  ''' <summary>
  ''' Reads the memory buffer; nothing from it is displayed.
  ''' </summary>
  Private Sub MemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoryToolStripMenuItem.Click
    Dim buffer(1024) As Byte
    Dim X As Integer = 0
    Dim disk As New DupliDisk5

    disk.ReadBuffer(DupliDisk5.Buffers.Memory, buffer(0), Nothing)
  End Sub

  ''' <summary>
  ''' Reads the memory buffer and decodes it as a boot ROM header in UTSystem.
  ''' </summary>
  Private Sub HeaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderToolStripMenuItem.Click
    Dim buffer(1024) As Byte
    Dim X As Integer = 0
    Dim disk As New DupliDisk5

    disk.ReadBuffer(DupliDisk5.Buffers.Memory, buffer(0), Nothing)
    ViewBootRomHeadr(UTSystem, buffer)

  End Sub


  ''' <summary>
  ''' Decodes a boot image header from fixed byte positions: 0 boot source, 1 NAND ECC, 2–3 page
  ''' size, 4–7 block size, 12–15 source, 16–19 destination, 20–23 execution address, 30
  ''' extended-header flag and 31 checksum; multi-byte fields are assembled with ConvertToLong.
  ''' </summary>
  Private Sub ViewBootRomHeadr(ByVal tree As UltraTree, ByRef Buffer() As Byte)
    tree.DataSource = Nothing
    tree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Standard
    tree.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.OptionButton
    tree.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Never

    tree.ExpansionIndicatorColor = Color.Blue
    tree.Nodes.Clear()
    Dim node_ As UltraTreeNode
    Dim MainHeaderNode As UltraTreeNode = tree.Nodes.Add("Main Header")
    MainHeaderNode.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
    MainHeaderNode.Override.NodeAppearance.ForeColor = Color.Blue
    MainHeaderNode.Nodes.Add(String.Format("Boot From SPI (0x{0})", Hex(Buffer(0))))
    MainHeaderNode.Nodes.Add(String.Format("NAND ECC ({0})", Hex(Buffer(1))))
    ' Byte 3 is shifted left by (8 + byte 2) And 7; a Byte shift keeps the Byte type, so bits past
    ' bit 7 are lost. With byte 2 = 1 and byte 3 = 2 the shift is 1 and the result is 4.
    MainHeaderNode.Nodes.Add(String.Format("NAND-Page Flash Size (0x{0})", Hex(Buffer(3) << ((8 + Buffer(2)) And &H7))))
    MainHeaderNode.Nodes.Add(String.Format("Block Size (0x{0})", Hex(ConvertToLong(Buffer(4), Buffer(5), Buffer(6), Buffer(7)))))
    MainHeaderNode.Nodes.Add(String.Format("Source Address (0x{0})", Hex(ConvertToLong(Buffer(12), Buffer(13), Buffer(14), Buffer(15)))))
    MainHeaderNode.Nodes.Add(String.Format("Destination Address (0x{0})", Hex(ConvertToLong(Buffer(16), Buffer(17), Buffer(18), Buffer(19)))))
    MainHeaderNode.Nodes.Add(String.Format("Execution Address (0x{0})", Hex(ConvertToLong(Buffer(20), Buffer(21), Buffer(22), Buffer(23)))))
    MainHeaderNode.Nodes.Add(String.Format("Extended Header ({0})", Buffer(30)))
    MainHeaderNode.Nodes.Add(String.Format("Checksum ({0})", Hex(Buffer(31))))

    ' The extended header is decoded only when byte 30 is exactly 1.
    If Buffer(30) = 1 Then
      Dim ExtendedHeaderNode As UltraTreeNode = tree.Nodes.Add("Extended Header")
      ExtendedHeaderNode.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True
      ExtendedHeaderNode.Override.NodeAppearance.ForeColor = Color.Blue
      ExtendedHeaderNode.Nodes.Add(Format("Offset of register Configuration ", String.Format("Offset of register Configuration (0x{0})", Hex(ConvertToLong(Buffer(32), Buffer(33), Buffer(34), Buffer(35))))))
      ' Bytes 32–35 give the position of the register configuration list inside Buffer.
      Dim Offset As UInt32 = ConvertToLong(Buffer(32), Buffer(33), Buffer(34), Buffer(35))
      Dim Data As UInt32
      ' Reads at most 60 (register, value) pairs of 8 bytes each and stops early at a pair whose
      ' words are both zero; every read must stay inside the 1025-byte buffer.
      For i = 0 To 59
        Data = ConvertToLong(Buffer(Offset), Buffer(Offset + 1), Buffer(Offset + 2), Buffer(Offset + 3))
        Dim Value As UInt32 = ConvertToLong(Buffer(Offset + 4), Buffer(Offset + 5), Buffer(Offset + 6), Buffer(Offset + 7))
        If Data = 0 AndAlso Value = 0 Then
          Exit For
        End If
        ' Format "X4" pads each word to at least four hex digits.
        ExtendedHeaderNode.Nodes.Add(Format("Register: (0x{0}) Value: (0x{1}) ", String.Format("Register: (0x{0}) Value: (0x{1})", Format(Data, "X4"), Format(Value, "X4"))))
        Offset += 8
      Next

      ' The extended checksum uses the same shift form on bytes 511 and 510.
      ExtendedHeaderNode.Nodes.Add(Format("Checksum ", String.Format("Checksum ({0})", Hex(Buffer(511) << ((8 + Buffer(510)) And &H7)))))

      ' The tree is expanded only when the extended branch was added.
      tree.ExpandAll()

    End If

  End Sub

End Class
