Option Strict On
Option Explicit On

''' <summary>
''' Every file routine in this module uses file number 1. None of them may run while another still
''' holds that number open, including from handlers run by Application.DoEvents.
''' </summary>
Module modControls
    ' ////////////////////////
    ' // MENU COMMON ROUTER //
    ' ////////////////////////
#Region "Menu Common Router"
    ' ///////////////////////
    ' // SIMPLE COMMAND(S) //
    ' ///////////////////////
    ''
    ' Set the menu to disabled or enabled
    ''
    Public Sub Menu_Disable(ByRef MenuName As ToolStripMenuItem)
        ' Check if we need to convert (convert the enabling value)
        If MenuName.Enabled = True Then
            ' It is enabled - convert to disabled
            MenuName.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' The Enabled check only skips assigning a value that is already set, and the item always ends
    ''' up enabled. The same holds for Menu_Disable.
    ''' </summary>
    Public Sub Menu_Enable(ByRef MenuName As ToolStripMenuItem)
        ' Check if we need to convert (convert the enabling value)
        If MenuName.Enabled = False Then
            ' It is disabled - convert to enabled
            MenuName.Enabled = True

        End If
    End Sub

#End Region

    ' ////////////////////////
    ' // LISTVIEW COMMAND'S //
    ' ////////////////////////
#Region "LISTVIEW COMMAND'S"
    ''
    ' Reverse a ListView's item position (used in "Sorting")
    '' 
    Public Sub ListView_Reverse(ByVal ListViewName As System.Windows.Forms.ListView)
        Dim intLast As Integer
        Dim lvLastItem As ListViewItem
        Dim intVeryLast As Integer
        Dim intX As Integer
        Dim strColumnData() As String = New String(ListViewName.Columns.Count - 1) {}

        ' Grab last item (and done one!)
        intLast = ListViewName.Items.Count - 1

        ' Each pass takes the item at intLast - intVeryLast, removes it and adds a copy at the
        ' end. With A, B, C: pass 0 moves C (no change), pass 1 moves B giving A, C, B, and pass 2
        ' moves A giving C, B, A.
        For intVeryLast = 0 To ListViewName.Items.Count - 1

            ' Grab all columns
            For intX = 0 To ListViewName.Columns.Count - 1

                ' Are we dealing with first?
                If intX = 0 Then
                    strColumnData(intX) = ListViewName.Items(intLast - intVeryLast).Text
                Else
                    strColumnData(intX) = ListViewName.Items(intLast - intVeryLast).SubItems(intX).Text
                End If

            Next

            ' Remove item
            ListViewName.Items.RemoveAt(intLast - intVeryLast)

            ' Add item (for first column)
            lvLastItem = ListViewName.Items.Add(strColumnData(LBound(strColumnData)))

            ' Set sub-items
            If ListViewName.Columns.Count > 1 Then

                For intX = LBound(strColumnData) + 1 To UBound(strColumnData)
                    lvLastItem.SubItems.Add(strColumnData(intX))
                Next

            End If

        Next
    End Sub

    ''
    ' Returns if one or more data is available
    '' 
    Public Function ListView_AdvancedSearch(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strString As String, ByVal intColumn As Integer, ByVal eType As SearchTypes, Optional ByVal bFindAnyCase As Boolean = False) As Integer()
        ' Returns the indices of all matching items in list order, and an empty array means no
        ' match. Column 0 reads the item text and higher columns read a sub-item, which must exist
        ' on every item.
        Dim strItemData As String = ""
        ' Starts with no elements (UBound is -1), so the first ReDim Preserve creates index 0.
        Dim intReturnValue() As Integer = New Integer() {}
        Dim N As Integer

        ' Grab all info
        For N = 0 To ListViewName.Items.Count - 1

            ' Grab data
            If intColumn = 0 Then
                strItemData = ListViewName.Items(N).Text
            Else
                strItemData = ListViewName.Items(N).SubItems(intColumn).Text
            End If

            ' Check if we need to adjust it
            If bFindAnyCase = True Then
                ' strString is lowered again for every item, which changes nothing after the first
                ' pass.
                strString = strString.ToLower
                strItemData = strItemData.ToLower
            End If

            ' Check if it is equals to data
            If eType = SearchTypes.Equals Then

                If strItemData = strString Then
                    ' The array grows by one slot per match and is copied each time.
                    ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                    intReturnValue(UBound(intReturnValue)) = N
                End If

            End If

            ' Check if it is not equal
            If eType = SearchTypes.NotEquals Then

                If Not strItemData = strString Then
                    ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                    intReturnValue(UBound(intReturnValue)) = N
                End If

            End If

            ' Check if it is larger then
            If eType = SearchTypes.LargerThan Then

                ' For the four ordered comparisons, both the item text and strString go through
                ' CInt, and a non-numeric strString matches nothing. The searched column must hold
                ' text CInt can convert, or an InvalidCastException is raised.
                If IsNumeric(strString) Then
                    If CInt(strItemData) > CInt(strString) Then
                        ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                        intReturnValue(UBound(intReturnValue)) = N
                    End If
                End If

            End If

            ' Check if it is smaller then
            If eType = SearchTypes.SmallerThan Then

                If IsNumeric(strString) Then
                    If CInt(strItemData) < CInt(strString) Then
                        ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                        intReturnValue(UBound(intReturnValue)) = N
                    End If
                End If

            End If

            ' Check if it larger or equals
            If eType = SearchTypes.LargerOrEquals Then

                If IsNumeric(strString) Then
                    If CInt(strItemData) >= CInt(strString) Then
                        ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                        intReturnValue(UBound(intReturnValue)) = N
                    End If
                End If

            End If

            ' Check if it smaller or equals
            If eType = SearchTypes.SmallerOrEquals Then

                If IsNumeric(strString) Then
                    If CInt(strItemData) <= CInt(strString) Then
                        ReDim Preserve intReturnValue(UBound(intReturnValue) + 1)
                        intReturnValue(UBound(intReturnValue)) = N
                    End If
                End If

            End If

        Next

        ' Return values
        Return intReturnValue

        ''
        ' Values:
        ' 0 = Equals
        ' 1 = Not Equals
        ' 2 = Larger Then
        ' 3 = Smaller Then
        ' 4 = Larger then or Equals
        ' 5 = Smaller then or Equals
        ''

    End Function   ' Return values

    ''' <summary>
    ''' Each value selects exactly one comparison branch in ListView_AdvancedSearch. A value outside
    ''' these returns an empty array.
    ''' </summary>
    Public Enum SearchTypes
        Equals = 0
        NotEquals = 1
        LargerThan = 2
        SmallerThan = 3
        LargerOrEquals = 4
        SmallerOrEquals = 5
    End Enum

    ''
    ' Select a specific area
    '' 
    Public Sub ListView_SelectItem(ByVal ListViewName As System.Windows.Forms.ListView, ByVal intPosition As Integer)
        ' With MultiSelect on, only intPosition ends up selected, and a position outside the list
        ' clears every selection. With MultiSelect off, a position past the end is ignored.
        Dim N As Integer

        ' Check if we have multi selected or singel selection
        If ListViewName.MultiSelect = True Then

            ' Single select only
            For N = 0 To ListViewName.Items.Count - 1

                ' Check if this is the one to select
                If N = intPosition Then
                    ' Select this
                    If Not ListViewName.Items(N).Selected = True Then
                        ' An item that is already selected is left alone, so it is not scrolled to
                        ' or refocused again.
                        ListViewName.Items(N).Selected = True
                        ListViewName.Items(N).EnsureVisible()
                        ListViewName.Items(N).Focused = True
                    End If
                Else
                    ' Deselect this
                    If ListViewName.Items(N).Selected = True Then
                        ListViewName.Items(N).Selected = False
                    End If
                End If

            Next

        Else

            ' Select specific area
            If ListViewName.Items.Count > 0 And intPosition < ListViewName.Items.Count Then
                ' In a single-select list view, selecting this item drops the previous selection.
                ListViewName.Items(intPosition).Selected = True
                ListViewName.Items(intPosition).EnsureVisible()
                ListViewName.Items(intPosition).Focused = True
            End If

        End If
    End Sub

    ''
    ' Move the items in the listview
    '' 
    Public Sub ListView_MoveItem(ByVal ListViewName As System.Windows.Forms.ListView, ByVal intOldPos As Integer, ByVal intNewPos As Integer, ByVal bSelectNewPos As Boolean)
        ' This swaps the texts of the two items rather than shifting the items between them, and
        ' both positions must exist. Only Text values move, so other item properties stay where
        ' they were.
        Dim strTemp1 As String
        Dim strTemp2 As String

        ' Change item(s)
        If ListViewName.Columns.Count = 1 Then  ' (old one)

            strTemp1 = ListViewName.Items(intOldPos).Text
            strTemp2 = ListViewName.Items(intNewPos).Text
            ListViewName.Items(intNewPos).Text = strTemp1
            ListViewName.Items(intOldPos).Text = strTemp2

        Else    'More then one

            Dim arrTempEntry1() As String = New String(ListViewName.Columns.Count) {}
            Dim arrTempEntry2() As String = New String(ListViewName.Columns.Count) {}
            Dim intCount As Integer

            ' Put old position in memory
            For intCount = 0 To ListViewName.Columns.Count - 1

                If intCount = 0 Then
                    arrTempEntry2(intCount) = ListViewName.Items(intOldPos).Text    ' (first one)
                Else
                    arrTempEntry2(intCount) = ListViewName.Items(intOldPos).SubItems(intCount).Text    ' (the rest)
                End If

            Next

            ' Put new position on old position
            For intCount = 0 To ListViewName.Columns.Count - 1

                ' Each text at intNewPos is saved into arrTempEntry1 before it is overwritten, so
                ' the third loop can put it at intOldPos.
                If intCount = 0 Then
                    arrTempEntry1(intCount) = ListViewName.Items(intNewPos).Text    ' (first one)
                    ListViewName.Items(intNewPos).Text = arrTempEntry2(intCount)
                Else
                    arrTempEntry1(intCount) = ListViewName.Items(intNewPos).SubItems(intCount).Text    ' (the rest)
                    ListViewName.Items(intNewPos).SubItems(intCount).Text = arrTempEntry2(intCount)
                End If

            Next

            ' Put old position on new position
            For intCount = 0 To ListViewName.Columns.Count - 1

                If intCount = 0 Then
                    ListViewName.Items(intOldPos).Text = arrTempEntry1(intCount)
                Else
                    ListViewName.Items(intOldPos).SubItems(intCount).Text = arrTempEntry1(intCount)
                End If

            Next

        End If

        ' Check if we need to select the new position
        If bSelectNewPos = True Then
            ' Selecting the new position does not clear other selected items when MultiSelect is
            ' on.
            ListViewName.Items(intNewPos).Selected = True
        End If
    End Sub

    ''
    ' Count how many times an item is entered
    '' 
    Public Function ListView_HowManyEntries(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strText As String, ByVal intColumn As Integer, Optional ByVal bFindAnyCase As Boolean = False, Optional ByVal bBeginsWith As Boolean = False) As Integer
        ' Column 0 reads the item text and other columns read a sub-item. With bBeginsWith on, an
        ' empty strText matches every item.
        Dim intHowMany As Integer = 0
        Dim N As Integer
        Dim strColumnData As String

        ' Loop until we're done
        For N = 0 To ListViewName.Items.Count - 1

            ' Grab data
            If intColumn = 0 Then
                strColumnData = ListViewName.Items(N).Text
            Else
                strColumnData = ListViewName.Items(N).SubItems(intColumn).Text
            End If

            ' Check if we need to adjust it
            If bFindAnyCase = True Then
                strColumnData = strColumnData.ToLower
                strText = strText.ToLower
            End If

            ' Check if the text begins only with ...
            If bBeginsWith = True Then

                ' Left returns the whole string when it is shorter, so "Ro" matches "Rock" but
                ' "Rock" never matches "Ro".
                If Left(strColumnData, strText.Length) = strText Then
                    intHowMany = intHowMany + 1
                End If

            Else

                If strColumnData = strText Then
                    intHowMany = intHowMany + 1
                End If

            End If

        Next

        ' Return result
        Return intHowMany
    End Function

    ''
    ' Add numbers, according to how many items i have
    '' 
    Public Sub ListView_AddNumbers(ByVal ListViewName As System.Windows.Forms.ListView)
        ' With padding on, numbers get as many digits as the item count has, and at least two.
        ' Example: 7 items give 01 to 07, 45 items give 01 to 45, and 123 items give 001 to 123.
        Dim strNum As String
        Dim N As Integer
        Dim strFormat As String = ""

        ' Do order sorting and sort according to setting (padding with 0's settings?)
        If CBool(oXML.Read("Settings", "UseNumberPaddingInPlaylists", "1")) = True Then

            ' Sort through and get numeric padding
            strNum = ListViewName.Items.Count.ToString

            ' A single-digit count still gets a two-digit format, "0#".
            If Len(strNum) = 1 Then
                strFormat = "0#"
            Else

                For N = 1 To Len(strNum)
                    strFormat = strFormat & "0"
                Next

                ' Example for 123 items: "000" is cut to "00" and becomes "00#".
                strFormat = Left(strFormat, Len(strFormat) - 1)
                strFormat = strFormat & "#"
            End If

            ' Sort it!
            For N = 0 To ListViewName.Items.Count - 1
                ListViewName.Items(N).Text = Format(N + 1, strFormat)
            Next

        Else

            ' Normal sort
            For N = 0 To ListViewName.Items.Count - 1
                ListViewName.Items(N).Text = (N + 1).ToString
            Next

        End If
    End Sub

    ''
    ' Remove duplicate items from the listview
    '' 
    Public Sub ListView_RemoveDuplicates(ByRef ListViewName As System.Windows.Forms.ListView, ByRef intColumn As Integer, Optional bShowConfirmation As Boolean = True)
        ' An item is removed while its value still appears more than once in the column, so only
        ' the last copy of each value stays. Example: A, B, A becomes B, A. The comparison is
        ' exact and case-sensitive. Every check rescans the whole list, so the work grows with the
        ' square of the item count.
        Dim N As Integer = -1
        Dim intRemoved As Integer = 0
        Dim strMessage As String

        ' Empty our listview?
        If ListViewName.Items.Count = 0 Then
            Exit Sub
        End If

        ' Loop through all given options
        If ListViewName.Items.Count <> 0 Then

            ' N is the last index already checked. After a removal N steps back by one while Count
            ' also drops by one, so the same index is checked again. The loop still ends once N
            ' reaches the last index.
            While N <> ListViewName.Items.Count - 1

                ' Increase N with one (first round it is 0)
                N = N + 1

                ' Check if there are more then 1 entries :)
                If intColumn = 0 Then

                    If ListView_HowManyEntries(ListViewName, ListViewName.Items.Item(N).Text, intColumn, False, False) > 1 Then
                        ListViewName.Items.RemoveAt(N)
                        intRemoved = intRemoved + 1
                        N = N - 1
                    End If

                Else

                    If ListView_HowManyEntries(ListViewName, ListViewName.Items.Item(N).SubItems(intColumn).Text, intColumn, False, False) > 1 Then
                        ListViewName.Items.RemoveAt(N)
                        intRemoved = intRemoved + 1
                        N = N - 1
                    End If

                End If


            End While


            ' Display information
            If bShowConfirmation = True Then

                ' Check if we will show confirmation
                If intRemoved = 0 Then

                    strMessage = "No duplicate items were found within the list." & vbCrLf & vbCrLf
                    strMessage = strMessage & "No items have been removed from the list." & vbCrLf
                    MessageBox.Show(strMessage, "Remove Duplicate Items Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    strMessage = "It has been detected that you had " & intRemoved & " duplicate items in the list." & vbCrLf & vbCrLf
                    strMessage = strMessage & "These items have been removed." & vbCrLf
                    MessageBox.Show(strMessage, "Remove Duplicate Items Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If


        End If
    End Sub

    ''
    ' Remove dead filenames from the listview
    '' 
    Public Sub ListView_RemoveDeadFilenames(ByRef ListViewName As System.Windows.Forms.ListView, ByRef intColumn As Integer, Optional bShowConfirmation As Boolean = True)
        ' Here every item can be removed. When the last one goes, N is back at -1 and Count - 1 is
        ' also -1, which ends the loop.
        Dim N As Integer = -1
        Dim intRemoved As Integer = 0
        Dim strMessage As String

        ' Empty our listview?
        If ListViewName.Items.Count = 0 Then
            Exit Sub
        End If

        ' Loop through all given options
        If ListViewName.Items.Count <> 0 Then

            While N <> ListViewName.Items.Count - 1

                ' Increase N with one (first round it is 0)
                N = N + 1

                ' Check if the file still exists
                If intColumn = 0 Then

                    If Not File_Exists(ListViewName.Items(N).Text) Then
                        ListViewName.Items.RemoveAt(N)
                        intRemoved = intRemoved + 1
                        N = N - 1
                    End If

                Else

                    If Not File_Exists(ListViewName.Items(N).SubItems(intColumn).Text) Then
                        ListViewName.Items.RemoveAt(N)
                        intRemoved = intRemoved + 1
                        N = N - 1
                    End If

                End If


            End While

            ' Display information
            If bShowConfirmation = True Then

                ' Check if we will show confirmation
                ' Display information
                If intRemoved = 0 Then

                    strMessage = "No dead filenames were found within the list." & vbCrLf & vbCrLf
                    strMessage = strMessage & "No items have been removed from the list." & vbCrLf
                    MessageBox.Show(strMessage, "Remove Dead Filenames Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    strMessage = "It has been detected that you had " & intRemoved & " dead filenames in the list." & vbCrLf & vbCrLf
                    strMessage = strMessage & "These items have been removed." & vbCrLf
                    MessageBox.Show(strMessage, "Remove Dead Filenames Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        End If
    End Sub

    ''
    ' Remove selected items of the listview
    '' 
    Public Sub ListView_RemoveSelectedItems(ByRef ListViewName As System.Windows.Forms.ListView)
        ' An empty list has zero selected items and zero items, so it takes the Clear branch.
        Dim N As Integer = -1

        ' Clear playlist if all items are selected.
        If ListViewName.SelectedItems.Count = ListViewName.Items.Count Then
            ListViewName.Items.Clear()
        Else
            ' Loop through all given options
            While N <> ListViewName.Items.Count - 1

                ' Increase N with one (first round it is 0)
                N = N + 1
                ' Events are processed on every pass. Handlers that run here must not add or
                ' remove items in this list, because N and Count are read again on each pass.
                Application.DoEvents()

                If ListViewName.Items.Item(N).Selected = True Then
                    ListViewName.Items.RemoveAt(N)
                    N = N - 1
                End If

            End While

        End If

    End Sub
    ''
    ' Remove item according to selected item (if the last, select the one before)
    '' 
    Public Sub ListView_RemoveItem(ByRef ListViewName As System.Windows.Forms.ListView)
        ' At least one item must be selected, since SelectedIndices(0) throws otherwise. Only the
        ' first selected item is removed.
        Dim intLastPos As Integer

        ' Check if it is the last item
        If ListViewName.SelectedIndices(0) = ListViewName.Items.Count - 1 Then

            ' Yes it was the last item - Grab position
            intLastPos = ListViewName.SelectedIndices(0)

            ' Remove it
            ListViewName.Items.Remove(ListViewName.Items(ListViewName.SelectedIndices(0)))

            ' Check if we have any items left
            If Not ListViewName.Items.Count = 0 Then

                ' Yes we have mores - Select a new item
                intLastPos = intLastPos - 1
                ' The removed item was the last one, so the new last item, the one before it, is
                ' selected.
                ListViewName.Items.Item(intLastPos).Selected = True

            End If
        Else

            ' No it wasn't - Grab position
            intLastPos = ListViewName.SelectedIndices(0)

            ' Remove it
            ListViewName.Items.Remove(ListViewName.Items(ListViewName.SelectedIndices(0)))

            ' Check if we have any items left
            If Not ListViewName.Items.Count = 0 Then
                ' Yes we have mores - Select a new item
                ListViewName.Items.Item(intLastPos).Selected = True
            End If
        End If
    End Sub

    ''
    ' Find an item in the listview
    '' 
    Public Function ListView_FindItem(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strFind As String, ByVal intColumn As Integer, Optional bSelect As Boolean = False, Optional bFindAnyCase As Boolean = False, Optional bBeginsWith As Boolean = False) As Boolean
        ' Only the first match is selected and reported. An empty list returns False.
        Dim N As Integer ' (counter)
        Dim S As String ' (string-data-holder)

        ' Check if we have any items
        If ListViewName.Items.Count = 0 Then Exit Function

        ' Start searching
        For N = 0 To ListViewName.Items.Count - 1

            ' Grab data
            If intColumn = 0 Then
                S = ListViewName.Items(N).Text
            Else
                S = ListViewName.Items(N).SubItems(intColumn).Text
            End If

            ' Check if we need to adjust it
            If bFindAnyCase = True Then
                S = S.ToLower
                strFind = strFind.ToLower
            End If

            ' Check if the text begins only with ...
            If bBeginsWith = True Then

                If Left(S, strFind.Length) = strFind Then

                    ' Check if we need to show it (select it)
                    If bSelect = True Then ListView_SelectItem(ListViewName, N)   ' Select it

                    ' Done
                    Return True ' (return the value, we got it!)

                End If

            Else

                If S = strFind Then

                    ' Check if we need to show it (select it)
                    If bSelect = True Then ListView_SelectItem(ListViewName, N)   ' Select it

                    ' Done
                    Return True ' (return the value, we got it!)

                End If

            End If

        Next

        ' No luck
        Return False   '(didn't found it)
    End Function

    ''
    ' Save current listview data into filename
    '' 
    Public Sub ListView_Save(ByRef ListViewName As System.Windows.Forms.ListView, ByRef strFilename As String)
        ' Each item is written as Columns.Count quoted lines, the item text first and then each
        ' sub-item. ListView_Open reads the same number of fields per item, so a file only loads
        ' back into a list view with the same column count.
        Dim intItems As Integer
        Dim strText As String
        Dim N As Integer
        Dim intCol As Integer

        ' Errors are shown in a message box and not passed to the caller.
        Try

            ' Set stuff
            intCol = (ListViewName.Columns.Count - 1)

            ' Open file
            Microsoft.VisualBasic.FileOpen(1, strFilename, Microsoft.VisualBasic.OpenMode.Output)

            ' Save data
            For intItems = 0 To ListViewName.Items.Count - 1

                ' Write filename
                Microsoft.VisualBasic.WriteLine(1, ListViewName.Items(intItems).Text)

                ' Write other columns (if any)
                For N = 1 To intCol
                    Microsoft.VisualBasic.WriteLine(1, ListViewName.Items(intItems).SubItems(N).Text)
                Next

            Next

            ' Close file
            Microsoft.VisualBasic.FileClose(1)

        Catch ex As Exception

            ' Display error information
            strText = "An error occured while trying to save the list." & vbCrLf & vbCrLf
            strText = strText & "This function will not be proformed." & vbCrLf
            MessageBox.Show(strText, "Error Saving List", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Make sure the file is closed.
            FileClose(1)

        End Try
    End Sub

    ''
    ' Open file into specific listview
    '' 
    Public Sub ListView_Open(ByRef ListViewName As System.Windows.Forms.ListView, ByRef strFilename As String)
        ' Loaded items are added after any existing ones. Every item is put into Groups(0), so the
        ' list view needs at least one group. If reading fails partway, the items already added
        ' stay and a warning is shown instead of an exception.
        Dim intColsAmount As Integer
        Dim lvLastOne As ListViewItem
        Dim arrTempHolder() As String
        Dim strText As String
        Dim N As Integer
        Dim intCount As Integer

        Try

            ' Set stuff
            intColsAmount = ListViewName.Columns.Count
            ReDim arrTempHolder(intColsAmount)

            ' Read file
            Microsoft.VisualBasic.FileOpen(1, strFilename, Microsoft.VisualBasic.OpenMode.Input)

            ' Loop through file
            Do Until Microsoft.VisualBasic.EOF(1)

                ' Loop through all our columns (and store them)
                For intCount = 1 To intColsAmount
                    ' Input parses one quoted field as written by WriteLine in ListView_Save.
                    Microsoft.VisualBasic.Input(1, arrTempHolder(intCount - 1))
                Next

                ' Add filename (first column)
                lvLastOne = ListViewName.Items.Add(arrTempHolder(0))

                ' Add sub-items (if any)
                For N = 1 To intColsAmount - 1
                    lvLastOne.SubItems.Add(arrTempHolder(N))
                Next

                ' Assign group
                lvLastOne.Group = ListViewName.Groups(0)

            Loop

            ' Close file
            Microsoft.VisualBasic.FileClose(1)

        Catch ex As Exception

            ' Display error
            strText = "An error occured while trying to open the list:" & vbCrLf
            strText = strText & strFilename & vbCrLf & vbCrLf
            strText = strText & "This list will not be opened and this function closed." & vbCrLf
            MessageBox.Show(strText, "Error Loading List", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Make sure the file is closed.
            FileClose(1)

        End Try
    End Sub

    ''
    ' Return if anything is selected - "True" if it is
    '' 
    Public Function ListView_isSelected(ByVal ListViewName As System.Windows.Forms.ListView) As Boolean
        ' Stops at the first selected item. An empty list returns False.
        Dim intX As Integer

        ' Check if we have any items selected
        For intX = 0 To ListViewName.Items.Count - 1

            ' Return value if something of the number is selected
            If ListViewName.Items(intX).Selected = True Then
                Return True
            End If

        Next

        Return False
    End Function
#End Region

    ' ///////////////////
    ' // COMBO COMMAND //
    ' /////////////////// 
#Region "COMBO COMMAND'S"
    ''
    ' Open file into combo
    '' 
    Public Sub Combo_Open(ByRef strFilename As String, ByRef ComboBoxName As ComboBox)
        ' Lines are read raw with LineInput, matching what PrintLine writes in Combo_Save. This
        ' format has no quotes and is not the one ListView_Save uses. Lines are added after the
        ' existing items. There is no Try here, so a missing file throws to the caller.
        Dim sString As String

        ' Read file
        FileOpen(1, strFilename, OpenMode.Input)

        ' Loop through file
        Do Until EOF(1)

            ' Store line
            sString = LineInput(1)

            ' Check event(s)
            Application.DoEvents()

            ' Add line to combo-box
            ComboBoxName.Items.Add(sString)

        Loop

        ' Close file
        FileClose(1)
    End Sub

    ''
    ' Save combo to file
    '' 
    Public Sub Combo_Save(ByRef strFilename As String, ByRef ComboBoxName As ComboBox)
        ' Output mode replaces any existing file. Each item is written as its text on its own
        ' line.
        Dim intX As Integer

        ' Open file
        FileOpen(1, strFilename, OpenMode.Output)

        ' Loop through all items and write them
        For intX = 0 To ComboBoxName.Items.Count - 1
            PrintLine(1, ComboBoxName.Items.Item(intX))
        Next

        ' Close file
        FileClose(1)
    End Sub
#End Region

    ' ////////////////
    ' // LIST COMMAND //
    ' ////////////////
#Region "LIST COMMAND'S"
    ''
    ' Move item position in a list
    '' 
    Public Sub List_MoveItem(ByVal ListName As System.Windows.Forms.ListBox, ByVal intOldPos As Integer, ByVal intNewPos As Integer, ByVal bSelectNewPos As Boolean)
        ' Swaps the two entries, and both are stored back as their ToString text, so items that
        ' are not strings become strings. Both positions must exist.
        Dim intCurSel As Integer
        Dim strString1 As String
        Dim strString2 As String

        ' Grab current selected position
        intCurSel = ListName.SelectedIndex

        ' Grab values
        strString1 = ListName.Items(intOldPos).ToString
        strString2 = ListName.Items(intNewPos).ToString

        ' Move stuff
        ListName.Items.Item(intNewPos) = strString1
        ListName.Items.Item(intOldPos) = strString2

        ' Check if we need to select new pos
        If bSelectNewPos = True Then
            ListName.SelectedIndex = intNewPos
        End If
    End Sub

    ''
    ' Count how many times an item is entered
    '' 
    Public Function List_HowManyEntries(ByVal ListBoxName As ListBox, ByVal strText As String) As Integer
        ' Counting starts at the item after the current selection and stops at the last item, so
        ' items at or before the selection are never counted. With no selection (-1) it starts at
        ' item 0. The loop moves SelectedIndex as it goes and leaves the last item selected.
        Dim intHowMany As Integer = 0

        ' Loop until we're done
        While ListBoxName.SelectedIndex <> ListBoxName.Items.Count - 1
            ListBoxName.SelectedIndex = ListBoxName.SelectedIndex + 1
            ' LCase on both sides makes this count case-insensitive, unlike the exact match used
            ' by ListView_RemoveDuplicates.
            If LCase(ListBoxName.Text) = LCase(strText) Then intHowMany = intHowMany + 1
        End While

        ' Return result
        List_HowManyEntries = intHowMany
    End Function

    ''
    ' Remove Duplicate Filenames
    '' 
    Public Sub List_RemoveDuplicateFilenames(ByVal ListName As ListBox)
        Dim N As Integer = -1
        Dim intRemoved As Integer = 0
        Dim strMessage As String

        ' Check if we've got any entries
        If ListName.Items.Count = 0 Then Exit Sub

        'Loop through all the given options
        While N <> ListName.Items.Count - 1

            ' Increase N with 1 (first round it is 0)
            N = N + 1
            ' List_HowManyEntries moves the selection to the last item, so the selection is set
            ' back to N on each round. ListName.Text then holds item N's text when it is passed
            ' in.
            ListName.SelectedIndex = N

            ' Check if another entry after this one holds the same text
            If List_HowManyEntries(ListName, ListName.Text) > 0 Then
                ListName.Items.RemoveAt(N)
                intRemoved = intRemoved + 1
                N = N - 1
            End If

        End While

        ' Display information
        If intRemoved = 0 Then

            strMessage = "No duplicate filenames were found within the list." & vbCrLf & vbCrLf
            strMessage = strMessage & "No items have been removed from the list." & vbCrLf
            MessageBox.Show(strMessage, "Remove Duplicate Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            strMessage = "It has been detected that you had " & intRemoved & " duplicate filenames in the list." & vbCrLf & vbCrLf
            strMessage = strMessage & "These items have been removed." & vbCrLf
            MessageBox.Show(strMessage, "Remove Duplicate Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''
    ' Remove Dead Filenames
    '' 
    Public Sub List_RemoveDeadFilenames(ByVal ListName As ListBox)
        ' Each item is selected in turn so that ListName.Text holds its path, which moves the
        ' selection through the list.
        Dim N As Integer = -1
        Dim intRemove As Integer = 0
        Dim strMessage As String

        'Check if we've got any entries
        If ListName.Items.Count = 0 Then Exit Sub

        'Loop through all the given options
        While N <> ListName.Items.Count - 1

            ' Increase N with 1 (first round it is 0)
            N = N + 1
            ListName.SelectedIndex = N

            ' Check if the file still exists
            If Not File_Exists(ListName.Text) Then
                ListName.Items.RemoveAt(N)
                intRemove = intRemove + 1
                N = N - 1
            End If

        End While

        ' Display information
        If intRemove = 0 Then

            strMessage = "No dead filenames were found within the list." & vbCrLf & vbCrLf
            strMessage = strMessage & "No items have been removed from the list." & vbCrLf
            MessageBox.Show(strMessage, "Remove Dead Filenames Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            strMessage = "It has been detected that you had " & intRemove & " dead filenames in the list." & vbCrLf & vbCrLf
            strMessage = strMessage & "These items have been removed." & vbCrLf
            MessageBox.Show(strMessage, "Remove Dead Filenames Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''
    ' Remove item according to selected item (if the last, select the one before)
    '' 
    Public Sub List_RemoveItem(ByRef ListBoxName As ListBox)
        ' With nothing selected this does nothing. After removal, the item now at the same
        ' position is selected, or the one before when the last item was removed. Errors are
        ' shown, not rethrown.
        Dim strText As String
        Dim intLastPos As Integer

        Try

            ' Check we have selected anything
            If ListBoxName.SelectedIndex <> -1 Then

                ' Check if it is the last item
                If ListBoxName.SelectedIndex = ListBoxName.Items.Count - 1 Then

                    ' Yes it was the last item - Grab position
                    intLastPos = ListBoxName.SelectedIndex

                    ' Remove it
                    ListBoxName.Items.RemoveAt(ListBoxName.SelectedIndex)

                    ' Check if we have any items left
                    If Not ListBoxName.Items.Count = 0 Then

                        ' Yes we have mores - Select a new item
                        intLastPos = intLastPos - 1
                        ListBoxName.SelectedIndex = intLastPos

                    End If
                Else

                    ' No it wasn't - Grab position
                    intLastPos = ListBoxName.SelectedIndex

                    ' Remove it
                    ListBoxName.Items.RemoveAt(ListBoxName.SelectedIndex)

                    ' Check if we have any items left
                    If Not ListBoxName.Items.Count = 0 Then

                        ' Yes we have mores - Select a new item
                        ListBoxName.SelectedIndex = intLastPos

                    End If
                End If
            End If

        Catch ex As Exception

            ' Display error
            strText = "There was an error while remove the selected item from the list." & vbCrLf & vbCrLf
            strText = strText & "This function will not continue." & vbCrLf
            MessageBox.Show(strText, "Error Removing List Item", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''
    ' Open file into listbox
    '' 
    Public Sub List_Open(ByRef strFilename As String, ByRef ListBoxName As ListBox)
        ' Uses the same raw-line format as Combo_Open. Lines are added after the existing items,
        ' and errors reach the caller.
        Dim sString As String

        ' Read file
        FileOpen(1, strFilename, OpenMode.Input)

        ' Loop through file
        Do Until EOF(1)

            ' Store line
            sString = LineInput(1)

            ' Check event(s)
            Application.DoEvents()

            ' Add line to list-box
            ListBoxName.Items.Add(sString)

        Loop

        ' Close file
        FileClose(1)
    End Sub

    ''
    ' Save list to file
    '' 
    Public Sub List_Save(ByRef strFilename As String, ByRef ListBoxName As ListBox)
        ' Output mode replaces any existing file, and items are written one per line.
        Dim intX As Integer

        ' Open file
        FileOpen(1, strFilename, OpenMode.Output)

        ' Loop through all items and write them
        For intX = 0 To ListBoxName.Items.Count() - 1
            PrintLine(1, ListBoxName.Items.Item(intX))
        Next

        ' Close file
        FileClose(1)
    End Sub
#End Region

    ' //////////////////
    ' // TEXTBOX PART //
    ' //////////////////
#Region "TEXTBOX PART"
    ''
    ' Check wether or not a correct character has been entered
    '' This prevents a 0 infront of a number. like "0120"
    Public Function Textbox_isPressCorrect(ByRef TextName As TextBox, ByRef intKeyAscii As Short) As Boolean
        ' Returns True when the key should be rejected, not when it is correct. A zero is rejected
        ' as the first character: when the box is empty, when the caret is at position 0, or when
        ' the whole text is selected and would be replaced. Example: with "12" and the caret at 0,
        ' "0" is rejected; with the caret at 2 it is accepted.
        Dim strCorrectString As String
        Dim bInvalid As Boolean = False

        If TextName.Text = "" Then
            ' No text written yet so it cant begin with zero
            strCorrectString = "123456789"
        Else
            ' Check if you try to insert first letter
            If TextName.SelectionStart = 0 Then
                strCorrectString = "123456789"
            ElseIf TextName.SelectionLength = Len(TextName.Text) Then
                strCorrectString = "123456789"
            Else
                strCorrectString = "0123456789"
            End If
        End If

        ' Key code 8 is backspace, which is always allowed.
        If intKeyAscii = 8 Then
            intKeyAscii = intKeyAscii
        ElseIf InStr(strCorrectString, Chr(intKeyAscii)) = 0 Then
            bInvalid = True
        End If

        ' Return statues
        Return bInvalid
    End Function

    ''
    ' Check if entered text is correct
    '' 
    Public Function Textbox_isCorrect(ByVal TextBoxName As TextBox, ByVal Max As Integer, ByVal Min As Integer) As Boolean
        ' Check if text box is empty, if so it isnt correct
        If TextBoxName.Text = "" Then Textbox_isCorrect = False : Exit Function

        ' Check if it is a number
        If Not IsNumeric(TextBoxName.Text) Then
            Textbox_isCorrect = False : Exit Function
        Else
            ' Check if it goes too low
            If CType(TextBoxName.Text, Integer) < Min Then
                ' Min and Max are both inclusive, and the arguments come as Max then Min. Example:
                ' Max 100 and Min 1 accept "1" and "100" but not "0" or "101".
                Textbox_isCorrect = False : Exit Function
            Else
                ' Check if it goes too high
                If CType(TextBoxName.Text, Integer) > Max Then
                    Textbox_isCorrect = False : Exit Function
                Else
                    Textbox_isCorrect = True
                End If
            End If
        End If
    End Function
#End Region

    ' ///////////////////////////
    ' // TOOLSTRIP COMBO PART //
    ' ///////////////////////////
#Region "TOOLSTRIPCOMBO PART"
    ''
    ' Open file into combo
    '' 
    Public Sub ToolStripCombo_Open(ByRef strFilename As String, ByRef ComboBoxName As ToolStripComboBox)
        ' Same raw-line format and behaviour as Combo_Open.
        Dim sString As String

        ' Read file
        FileOpen(1, strFilename, OpenMode.Input)

        ' Loop through file
        Do Until EOF(1)

            ' Store line
            sString = LineInput(1)

            ' Check event(s)
            Application.DoEvents()

            ' Add line to combo-box
            ComboBoxName.Items.Add(sString)

        Loop

        ' Close file
        FileClose(1)
    End Sub

    ''
    ' Save combo to file
    '' 
    Public Sub ToolStripCombo_Save(ByRef strFilename As String, ByRef ComboBoxName As ToolStripComboBox)
        ' Same as Combo_Save: the file is replaced and each item goes on its own line.
        Dim intX As Integer

        ' Open file
        FileOpen(1, strFilename, OpenMode.Output)

        ' Loop through all items and write them
        For intX = 0 To ComboBoxName.Items.Count() - 1
            PrintLine(1, ComboBoxName.Items.Item(intX))
        Next

        ' Close file
        FileClose(1)
    End Sub
#End Region

End Module
