''' <summary>
''' Reads, writes and styles WinForms controls, and fills list and combo boxes with ItemData entries
''' whose stored value can differ from the text shown. The generic routines accept only TextBox,
''' CheckBox and ComboBox; any other control goes to CallExceptionMsg and Exception(9999) with
''' CLASS_NAME. Combo values are written and read through each entry's ItemData, so SetComboValue
''' and GetComboValue pass a code back and forth, not the visible caption. The fill routines take
''' their rows either from GetCategoryTable or from the global lists g_schoolList, g_kisoList,
''' g_syutokuList, g_housyuList and g_syoyoList, grouping and sorting before adding entries. The
''' list readers copy entries, their ItemData values or only the selected ItemData values into a
''' clsArray.
''' </summary>
Module modItemControler
    ''' <summary>
    ''' Passed to CallExceptionMsg so that error reports name this module.
    ''' </summary>
    Const CLASS_NAME As String = "modItemControler"

    ''' <summary>
    ''' A CheckBox yields its CheckState as a numeric string ("0", "1" or "2", so Checked gives
    ''' "1"), which SetControlValue converts back. A ComboBox yields a code through GetComboValue,
    ''' and a TextBox yields its raw text.
    ''' </summary>
    Public Function GetControlValue(ByRef ctrlObj As Control) As String
        Dim retVal As String

        ' Starts as Nothing, so an unsupported control returns Nothing if the error calls below
        ' return.
        retVal = Nothing

        If TypeOf ctrlObj Is TextBox Then
            retVal = ctrlObj.Text
        ElseIf TypeOf ctrlObj Is CheckBox Then
            retVal = CType(ctrlObj, CheckBox).CheckState
        ElseIf TypeOf ctrlObj Is ComboBox Then
            retVal = GetComboValue(ctrlObj)
        Else
            CallExceptionMsg(CLASS_NAME, "GetControlValue", "条件を追加してください。")
            Exception(9999)
        End If

        GetControlValue = retVal
    End Function

    ''' <summary>
    ''' This is the inverse of GetControlValue and uses the same type dispatch, so a value read from
    ''' a control can be written straight back to it.
    ''' </summary>
    Public Sub SetControlValue(ByRef ctrlObj As Control, ByVal val_Renamed As String)
        If TypeOf ctrlObj Is TextBox Then
            ctrlObj.Text = val_Renamed
        ElseIf TypeOf ctrlObj Is CheckBox Then
            ' The string is turned back into a CheckState, with 0 passed as ToInteger's second
            ' argument, so "1" from GetControlValue restores Checked.
            CType(ctrlObj, CheckBox).CheckState = ToInteger(val_Renamed, 0)
        ElseIf TypeOf ctrlObj Is ComboBox Then
            SetComboValue(ctrlObj, val_Renamed)
        Else
            CallExceptionMsg(CLASS_NAME, "SetControlValue", "条件を追加してください。")
            Exception(9999)
        End If
    End Sub

    ''' <summary>
    ''' Searches entries from the top and selects the first whose ItemData equals the value.
    ''' ItemData is read late-bound, so a numeric ItemData is compared with the string under VB's
    ''' loose conversion rules.
    ''' </summary>
    Sub SetComboValue(ByRef ctrlObj As Control, ByVal val_Renamed As String)
        Dim found As Boolean
        Dim i As Integer

        found = False

        For i = 0 To CType(ctrlObj, ComboBox).Items.Count - 1
            If CType(ctrlObj, ComboBox).Items(i).ItemData = val_Renamed Then
                CType(ctrlObj, ComboBox).SelectedIndex = i
                found = True
                Exit For
            End If
        Next i


        ' When nothing matches, editable styles clear the selection and show the raw value as
        ' text. DropDownList cannot hold free text, so it is left with no selection, and
        ' GetComboValue will then return "".
        If Not found Then
            Select Case CType(ctrlObj, ComboBox).DropDownStyle
                Case ComboBoxStyle.Simple
                    CType(ctrlObj, ComboBox).SelectedIndex = -1
                    ctrlObj.Text = val_Renamed
                Case ComboBoxStyle.DropDown
                    CType(ctrlObj, ComboBox).SelectedIndex = -1
                    ctrlObj.Text = val_Renamed
                Case ComboBoxStyle.DropDownList
                    CType(ctrlObj, ComboBox).SelectedIndex = -1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetComboValue: with a selection it returns that entry's ItemData, and without one it
    ''' returns the typed text for editable styles or "" for DropDownList.
    ''' </summary>
    Function GetComboValue(ByRef ctrlObj As Control) As String
        Dim val_Renamed As String

        val_Renamed = Nothing

        If CType(ctrlObj, ComboBox).SelectedIndex < 0 Then
            Select Case CType(ctrlObj, ComboBox).DropDownStyle
                Case ComboBoxStyle.Simple
                    val_Renamed = ctrlObj.Text
                Case ComboBoxStyle.DropDown
                    val_Renamed = ctrlObj.Text
                Case ComboBoxStyle.DropDownList
                    val_Renamed = ""
            End Select
        Else
            val_Renamed = CType(ctrlObj, ComboBox).Items(CType(ctrlObj, ComboBox).SelectedIndex).ItemData
        End If

        GetComboValue = val_Renamed
    End Function

    ''' <summary>
    ''' The error check comes first, so an item that is both in error and read-only is shown red.
    ''' </summary>
    Public Sub SetControlBackColor(ByRef ctrlObj As Control, ByRef Item As itemObjectType)
        If Item.IsError_Renamed Then
            ctrlObj.BackColor = System.Drawing.Color.Red
        ElseIf Item.IsReadOnly Then
            ctrlObj.BackColor = System.Drawing.SystemColors.Control
        Else
            ctrlObj.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' A read-only item is always removed from the tab order. A TextBox stays enabled but becomes
    ''' ReadOnly, so its text can still be selected. A ComboBox has no ReadOnly property, so it is
    ''' disabled instead. A CheckBox gets only TabStop and the tooltip, with no colour, IME or
    ''' enabled change.
    ''' </summary>
    Public Sub SetControlPropertie(ByRef ctrlObj As Control, ByRef Item As itemObjectType, ByRef ToolTipText As ToolTip)
        If TypeOf ctrlObj Is TextBox Then
            If Item.IsReadOnly Then
                ctrlObj.TabStop = False
            Else
                ctrlObj.TabStop = True
            End If

            If Item.IsReadOnly Then
                CType(ctrlObj, TextBox).ReadOnly = True
            Else
                CType(ctrlObj, TextBox).ReadOnly = False
            End If

            SetControlBackColor(ctrlObj, Item)

            ctrlObj.ImeMode = Item.ImeMode

            ToolTipText.SetToolTip(ctrlObj, Item.ToolTip)
            ' In WinForms a MaxLength of 0 means no limit on the text length.
            CType(ctrlObj, TextBox).MaxLength = Item.MaxLength
        ElseIf TypeOf ctrlObj Is CheckBox Then

            If Item.IsReadOnly Then
                ctrlObj.TabStop = False
            Else
                ctrlObj.TabStop = True
            End If

            ToolTipText.SetToolTip(ctrlObj, Item.ToolTip)
        ElseIf TypeOf ctrlObj Is ComboBox Then
            If Item.IsReadOnly Then
                ctrlObj.TabStop = False
            Else
                ctrlObj.TabStop = True
            End If

            If Item.IsReadOnly Then
                CType(ctrlObj, ComboBox).Enabled = False
            Else
                CType(ctrlObj, ComboBox).Enabled = True
            End If

            SetControlBackColor(ctrlObj, Item)

            ctrlObj.ImeMode = Item.ImeMode

            ToolTipText.SetToolTip(ctrlObj, Item.ToolTip)
        Else
            CallExceptionMsg(CLASS_NAME, "SetControlPropertie", "条件を追加してください。")
            Exception(9999)
        End If
    End Sub

    ''' <summary>
    ''' GetCategoryTable returns a two-column array: column 0 is the caption and column 1 is the
    ''' value. The box is rebuilt from scratch each time, and a blank entry with value -1 is added
    ''' last.
    ''' </summary>
    Public Sub SetComboListAddBlank(ByRef cboObj As ComboBox, ByVal category As String, Optional ByVal default_Renamed As Integer = -1)
        Dim i As Short
        Dim codeValue(,) As String

        codeValue = GetCategoryTable(category)

        cboObj.Items.Clear()

        With cboObj
            For i = 0 To UBound(codeValue, 1)
                .Items.Add(New ItemData(codeValue(i, 0), codeValue(i, 1)))
            Next i

            ' The blank entry's value matches the parameter's default of -1, so calling without a
            ' default selects the blank.
            .Items.Add(New ItemData("", -1))

            ' The loop does not exit on a match, so if two entries share the default value the
            ' later one ends up selected.
            For i = 0 To .Items.Count - 1
                If CInt(default_Renamed) = cboObj.Items(i).ItemData Then
                    .SelectedIndex = i
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Same fill as SetComboListAddBlank, minus the blank entry. After Clear there is no selection,
    ''' so an omitted default leaves the box unselected unless the table itself contains -1.
    ''' </summary>
    Public Sub SetComboList(ByRef cboObj As ComboBox, ByVal category As String, Optional ByVal default_Renamed As Integer = -1)
        Dim i As Short
        Dim codeValue(,) As String = Nothing

        codeValue = GetCategoryTable(category)

        cboObj.Items.Clear()

        With cboObj
            For i = 0 To UBound(codeValue, 1)
                .Items.Add(New ItemData(codeValue(i, 0), codeValue(i, 1)))
            Next i

            For i = 0 To .Items.Count - 1
                If CInt(default_Renamed) = .Items(i).ItemData Then
                    .SelectedIndex = i
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Lists every school found by FindBySchoolNo("*") after QSort, showing schoolNo and storing
    ''' ID. The argument is cast to ListBox, so passing any other type raises InvalidCastException.
    ''' </summary>
    Public Sub SetSchoolNoList(ByRef lstObj As Object)
        Dim i As Integer
        Dim rec As New clsSchoolRecord
        Dim arrayList As New clsSchoolArrayList

        arrayList = g_schoolList.FindBySchoolNo("*")
        arrayList.QSort()

        CType(lstObj, ListBox).Items.Clear()

        With CType(lstObj, ListBox)
            ' The school list is indexed from 1 to count(), unlike the 0-based control Items.
            For i = 1 To arrayList.count()
                rec = arrayList.Item(i)
                .Items.Add(New ItemData(rec.schoolNo, rec.ID))
            Next i
        End With

        rec = Nothing
        arrayList = Nothing
    End Sub

    ''' <summary>
    ''' Same fill as SetSchoolNoList, but the argument is cast to ComboBox.
    ''' </summary>
    Public Sub SetSchoolNoCombo(ByRef cmbObj As Object)
        Dim i As Integer
        Dim rec As New clsSchoolRecord
        Dim arrayList As New clsSchoolArrayList

        arrayList = g_schoolList.FindBySchoolNo("*")
        arrayList.QSort()

        CType(cmbObj, ComboBox).Items.Clear()

        With CType(cmbObj, ComboBox)
            For i = 1 To arrayList.count()
                rec = arrayList.Item(i)
                .Items.Add(New ItemData(rec.schoolNo, rec.ID))
            Next i
        End With

        rec = Nothing
        arrayList = Nothing
    End Sub

    ''' <summary>
    ''' The argument is cast to ComboBox despite the name. Every school number is collected and
    ''' passed to g_kisoList.FindByKeyDiskList with "*" and "2". The matches are grouped by year,
    ''' sorted with Sort(False), and added with ToJNendo text and the raw year as value.
    ''' </summary>
    Public Sub SetNendoList(ByRef lstObj As Object)
        Dim nendo As New clsArray
        Dim findSchoolList As New clsSchoolArrayList
        Dim findKisoList As New clsKisoArrayList
        Dim arrayschoolNo As New clsArray
        Dim i As Integer

        findSchoolList = g_schoolList.FindBySchoolNo("*")
        For i = 1 To findSchoolList.count()
            arrayschoolNo.Add(findSchoolList.Item(i).schoolNo)
        Next i

        ' The school numbers gathered above form the key list, so only records of schools in
        ' g_schoolList are grouped.
        findKisoList = g_kisoList.FindByKeyDiskList(arrayschoolNo, "*", "2")
        nendo = findKisoList.GroupBySelectYear()
        nendo.Sort(False)

        CType(lstObj, ComboBox).Items.Clear()

        With CType(lstObj, ComboBox)
            For i = 1 To nendo.count()
                .Items.Add(New ItemData(ToJNendo(nendo.Item(i)), nendo.Item(i)))
            Next i
        End With


        findSchoolList = Nothing
        findKisoList = Nothing
        arrayschoolNo = Nothing
        nendo = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as SetNendoList, but for a ListBox and g_syutokuList. arrayKameiten holds just
    ''' "*", records are grouped with GroupBySelectYMD, and captions are formatted with
    ''' ToJNentukihi.
    ''' </summary>
    Public Sub SetNentukiList1(ByRef lstObj As Object)
        Dim nentuki As New clsArray
        Dim findSchoolList As New clsSchoolArrayList
        Dim findSyutokuList As New clsSyutokuArrayList
        Dim arrayschoolNo As New clsArray
        Dim arrayKameiten As New clsArray
        Dim i As Integer

        findSchoolList = g_schoolList.FindBySchoolNo("*")
        For i = 1 To findSchoolList.count()
            arrayschoolNo.Add(findSchoolList.Item(i).schoolNo)
        Next i

        arrayKameiten.Add("*")

        findSyutokuList = g_syutokuList.FindByKeyDiskList(arrayschoolNo, arrayKameiten, "2")
        nentuki = findSyutokuList.GroupBySelectYMD()
        nentuki.Sort(False)

        CType(lstObj, ListBox).Items.Clear()

        With CType(lstObj, ListBox)
            For i = 1 To nentuki.count()
                .Items.Add(New ItemData(ToJNentukihi(nentuki.Item(i)), nentuki.Item(i)))
            Next i
        End With


        findSchoolList = Nothing
        findSyutokuList = Nothing
        arrayschoolNo = Nothing
        arrayKameiten = Nothing
        nentuki = Nothing
    End Sub

    ''' <summary>
    ''' Uses g_housyuList grouped by GroupBySelectYM with ToJNentuki captions; otherwise identical
    ''' to SetNentukiList1.
    ''' </summary>
    Public Sub SetNentukiList2(ByRef lstObj As Object)
        Dim nentuki As New clsArray
        Dim findSchoolList As New clsSchoolArrayList
        Dim findHousyuList As New clsHousyuArrayList
        Dim arrayschoolNo As New clsArray
        Dim arrayKameiten As New clsArray
        Dim i As Integer

        findSchoolList = g_schoolList.FindBySchoolNo("*")
        For i = 1 To findSchoolList.count()
            arrayschoolNo.Add(findSchoolList.Item(i).schoolNo)
        Next i

        arrayKameiten.Add("*")

        findHousyuList = g_housyuList.FindByKeyDiskList(arrayschoolNo, arrayKameiten, "2")
        nentuki = findHousyuList.GroupBySelectYM()
        nentuki.Sort(False)

        CType(lstObj, ListBox).Items.Clear()

        With CType(lstObj, ListBox)
            For i = 1 To nentuki.count()
                .Items.Add(New ItemData(ToJNentuki(nentuki.Item(i)), nentuki.Item(i)))
            Next i
        End With


        findSchoolList = Nothing
        findHousyuList = Nothing
        arrayschoolNo = Nothing
        arrayKameiten = Nothing
        nentuki = Nothing
    End Sub

    ''' <summary>
    ''' Uses g_syoyoList grouped by GroupBySelectYear, yet captions are built with ToJNentuki, the
    ''' same formatter as SetNentukiList2.
    ''' </summary>
    Public Sub SetNentukiList3(ByRef lstObj As Object)
        Dim nentuki As New clsArray
        Dim findSchoolList As New clsSchoolArrayList
        Dim findSyoyoList As New clsSyoyoArrayList
        Dim arrayschoolNo As New clsArray
        Dim arrayKameiten As New clsArray
        Dim i As Integer

        findSchoolList = g_schoolList.FindBySchoolNo("*")
        For i = 1 To findSchoolList.count()
            arrayschoolNo.Add(findSchoolList.Item(i).schoolNo)
        Next i

        arrayKameiten.Add("*")

        findSyoyoList = g_syoyoList.FindByKeyDiskList(arrayschoolNo, arrayKameiten, "2")
        nentuki = findSyoyoList.GroupBySelectYear()
        nentuki.Sort(False)

        CType(lstObj, ListBox).Items.Clear()

        With CType(lstObj, ListBox)
            For i = 1 To nentuki.count()
                .Items.Add(New ItemData(ToJNentuki(nentuki.Item(i)), nentuki.Item(i)))
            Next i
        End With


        findSchoolList = Nothing
        findSyoyoList = Nothing
        arrayschoolNo = Nothing
        arrayKameiten = Nothing
        nentuki = Nothing
    End Sub

    ''' <summary>
    ''' Copies each item object itself, not its ItemData, in list order and ignoring selection.
    ''' </summary>
    Public Function GetListTextValue(ByRef lstObj As ListBox) As clsArray
        Dim i As Integer
        Dim retVal As New clsArray


        With lstObj
            For i = 0 To .Items.Count - 1
                retVal.Add(.Items.Item(i))
            Next i
        End With

        GetListTextValue = retVal

        ' The function result already holds the reference, so clearing the local does not affect
        ' what is returned.
        retVal = Nothing
    End Function

    ''' <summary>
    ''' Returns the ItemData of every entry, selected or not, in list order.
    ''' </summary>
    Public Function GetListValue(ByRef lstObj As ListBox) As clsArray
        Dim i As Integer
        Dim retVal As New clsArray

        With lstObj
            For i = 0 To .Items.Count - 1
                retVal.Add(.Items.Item(i).ItemData)
            Next i
        End With

        GetListValue = retVal

        retVal = Nothing
    End Function

    ''' <summary>
    ''' Only entries for which GetSelected is true are included, so an empty selection gives an
    ''' empty clsArray.
    ''' </summary>
    Public Function GetListSelectValue(ByRef lstObj As ListBox) As clsArray
        Dim i As Integer
        Dim retVal As New clsArray


        With lstObj
            For i = 0 To .Items.Count - 1
                If .GetSelected(i) Then
                    retVal.Add(.Items.Item(i).ItemData)
                End If
            Next i
        End With

        GetListSelectValue = retVal

        retVal = Nothing
    End Function

    ''' <summary>
    ''' Every entry is stored with the value 2, so the entries can be told apart only by their text,
    ''' which begins with the drive letter.
    ''' </summary>
    Public Sub SetDriveList(ByRef cboObj As ComboBox)
        Dim i As Short

        i = 0
        cboObj.Items.Clear()

        ' Only Removable and CDRom drives are listed. Removable drive A is skipped, and all other
        ' drive types are ignored.
        For Each d As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            Select Case d.DriveType
                Case System.IO.DriveType.Removable
                    'Floppyを飛ばす
                    If d.Name(0) <> "A" Then
                        ' Name(0) is the first character of the root path, so "E:\" becomes "E".
                        cboObj.Items.Add(New ItemData(d.Name(0) + "：リムーバブルデバイス", CInt("2")))
                    End If
                Case System.IO.DriveType.CDRom
                    cboObj.Items.Add(New ItemData(d.Name(0) + "：CD-ROMドライブ", CInt("2")))
            End Select
        Next d
        ' ドライブ名のフォルダ（"E:" など、媒体の代わり）もリムーバブルデバイスとする
        For Each dirName As String In System.IO.Directory.GetDirectories(".", "?:")
            ' GetFileName strips the leading "." path, and (0) takes the letter before the colon.
            cboObj.Items.Add(New ItemData(System.IO.Path.GetFileName(dirName)(0) + "：リムーバブルデバイス", CInt("2")))
        Next dirName
    End Sub
End Module
