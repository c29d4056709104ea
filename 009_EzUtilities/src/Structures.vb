' Fills a grid with the member layout of the DupliDisk5 configuration structure, and a tree with
' the field values of the first disk drive found. LoadStructureInfo walks the
' ConfigurationMemberInfo names in order, using each name's position as the member index to fetch
' its size and offset. LoadDriveStructureInfo fills the UTBuffer_ID tree by reading DiskDrive's
' fields through reflection. Both paths clear the grid rows first and end by showing the form.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports Infragistics.Win.UltraWinTree

Public Class Structures

    Public Sub LoadStructureInfo()
        Dim P As Integer = 0
        Dim Offset As Integer
        Dim Size As Integer

        UDStructuresInfo.Rows.Clear()

        ' P counts the position of each name, so the third name asks for member index 2.
        For Each item As String In System.Enum.GetNames(GetType(SOLROTIA.DataType.DupliDisk5.ConfigurationMemberInfo))

            Size = SOLROTIA.DataType.DupliDisk5.GetDupliDiskDD5MemberSize(CByte(P))
            Offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskDD5ConfigurationMemberOffset(CByte(P))
            P = P + 1

            Dim _Row As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
            _Row = UDStructuresInfo.Rows.Add
            ' The count is read after the add, so numbering starts at 1.
            _Row("#") = UDStructuresInfo.Rows.Count
            _Row("Name") = item
            ' Hex gives an uppercase hexadecimal string, so an offset of 26 is shown as "1A".
            _Row("Offset") = Hex(Offset)
            ' The size is divided by 8 with floating division, so 16 shows as 2 and 12 would show
            ' as 1.5.
            _Row("Size") = Size / 8

        Next
        Me.Show()
    End Sub


    Public Sub LoadDriveStructureInfo()
        Loadtree(UTBuffer_ID)
    End Sub


    ''' <summary>
    ''' Each public field of DiskDrive becomes a blue branch. An ArrayList field gets one child per
    ''' entry, and any other field gets one child holding its text value.
    ''' </summary>
    Public Sub Loadtree(ByVal tree As Infragistics.Win.UltraWinTree.UltraTree)

        Dim count As Integer
        Dim NewNode1 As UltraTreeNode
        Dim NewNode2 As UltraTreeNode
        Dim DriveLetterList As New ArrayList
        Dim value As String = ""

        UDStructuresInfo.Rows.Clear()
        NewNode1 = New UltraTreeNode
        NewNode2 = New UltraTreeNode
        DriveLetterList = New ArrayList
        Dim HardDrivesInSystem As DiskDrive() = Nothing
        ' Only the first drive is read, and an empty result leaves the tree empty.
        HardDrivesInSystem = SOLROTIA.DataType.DiskDrive.GetDiskDrives(ProductsType.DupliDisk5, True)

        Dim S As New System.Text.StringBuilder()
        Dim T As Type = GetType(DiskDrive)

        'Configure tree
        tree.ViewStyle = ViewStyle.Standard
        tree.Override.NodeStyle = NodeStyle.Default
        tree.Override.ShowExpansionIndicator = ShowExpansionIndicator.Default

        tree.Nodes.Clear()

        If HardDrivesInSystem Is Nothing OrElse HardDrivesInSystem.Length = 0 Then
            Me.Show()
            Exit Sub
        End If

        ' GetFields returns public fields only, so private members of DiskDrive never appear.
        For Each field As System.Reflection.FieldInfo In T.GetFields

            Dim type As String = field.FieldType.Name
            If type = "ArrayList" Then
                DriveLetterList = field.GetValue(HardDrivesInSystem(0))
            Else
                Try
                    ' If the field is Nothing, value is left empty.
                    value = field.GetValue(HardDrivesInSystem(0)).ToString
                Catch ex As Exception
                    value = ""
                End Try
            End If

            ' An exception while adding a field's nodes skips that field's remaining children and
            ' moves on to the next field.
            Try
                'Set the key for every branch node
                NewNode1 = tree.Nodes.Add(field.Name.Replace("m_", ""))

                'Configure the node
                NewNode1.Override.NodeStyle = NodeStyle.OptionButton
                NewNode1.Override.NodeAppearance.ForeColor = Color.Blue
                NewNode1.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                Select Case field.FieldType.Name
                    Case "ArrayList"
                        count = 0
                        For Each AL In DriveLetterList

                            'Check if usb device assign not letters
                            If AL = "" Then AL = "No drive letter has been assign"

                            ' The counter is appended to the field name so that sibling keys stay
                            ' distinct, as in m_X0 and m_X1.
                            NewNode2 = NewNode1.Nodes.Add(field.Name & count, AL)

                            'Configure the node
                            NewNode2.Override.NodeStyle = NodeStyle.OptionButton
                            NewNode2.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ' The parent is recolored on each entry, so a list with at least one
                            ' entry turns its branch dark green and an empty list leaves it blue.
                            NewNode1.Override.NodeAppearance.ForeColor = Color.DarkGreen
                            count = count + 1
                        Next
                    Case Else

                        'Set the key for every branch node
                        NewNode2 = NewNode1.Nodes.Add(field.Name, value)

                        NewNode2.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End Select


            Catch ex As Exception
            End Try

        Next
        Me.Show()
    End Sub

End Class
