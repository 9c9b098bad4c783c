' Keeps a most-recently-used list of file paths, shows it as numbered entries under a supplied
' menu item, and stores it in an XML file. AddItem, Load, Clear and the MaxItems setter change the
' list or its limit and then call buildMenu, which rebuilds the drop-down from scratch. Clicking
' an entry, or opening one from the "More…" dialog built by showFullList, raises mruItemClick with
' the full path. XML errors while loading and write errors while saving are passed to MruError
' handlers instead of being thrown. The shared Width sets how display names are shortened for
' every instance.
Imports System.Xml


Namespace BrariLio
Public Class MRUMenu
    Private _MruList As New List(Of MruItem)
    Private WithEvents _menuItem As ToolStripMenuItem
    Private _mru As ToolStripMenuItem
    ''' <summary>
    ''' Shared by all instances; zero means unset, and the getter then substitutes 35 characters,
    ''' the length MruItem.Name trims paths to.
    ''' </summary>
    Private Shared _width As Integer
    Public Shared Property Width() As Integer
        Get
            If _width = 0 Then _width = 35
            Return _width
        End Get
        Set(ByVal value As Integer)
            _width = value
        End Set
    End Property

    Private _FileName As String
    Public Property FileName() As String
        Get
            ' With no name set, the settings file is mruSettings.xml in the application folder,
            ' and the getter keeps that value so later reads agree.
            If _FileName Is Nothing = True Or _FileName = "" Then
                _FileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "mruSettings.xml")
            End If
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property


    Private _MaxItems As Integer
    Public Property MaxItems() As Integer
        Get
            ' Zero means unset and reads as 10, so setting 0 gives 10. The setter rebuilds the
            ' menu so a new limit shows at once.
            If _MaxItems = 0 Then _MaxItems = 10
            Return _MaxItems
        End Get
        Set(ByVal value As Integer)
            _MaxItems = value
            buildMenu()
        End Set
    End Property
    Private _showClear As Boolean = True
    Private _showClearText As String = "Clear Recent Files"
    ''' <summary>
    ''' The title argument is used only by the setter; the new text and visibility appear on the
    ''' next buildMenu, which this setter does not call.
    ''' </summary>
    Public Property ShowClearRecent(Optional ByVal title As String = "Clear Recent Items") As Boolean
        Get
            Return _showClear
        End Get
        Set(ByVal value As Boolean)
            _showClear = value
            _showClearText = title
        End Set
    End Property


    ''' <summary>
    ''' When false, fileExists always answers True, so Load keeps entries whose files are gone.
    ''' </summary>
    Private _validate As Boolean = True
    Public Property Validate() As Boolean
        Get
            Return _validate
        End Get
        Set(ByVal value As Boolean)
            _validate = value
        End Set
    End Property


    ''' <summary>
    ''' Save writes paths relative to the program folder's parent and Load resolves them back, so a
    ''' file must be read with the setting it was written with.
    ''' </summary>
    Private _storeRelativePaths As Boolean = False
    Public Property StoreRelativePaths() As Boolean
        Get
            Return _storeRelativePaths
        End Get
        Set(ByVal value As Boolean)
            _storeRelativePaths = value
        End Set
    End Property


    Private _owner As Form
    Public Sub New(ByVal RecentMenu As ToolStripMenuItem, ByVal owner As Form)
        _owner = owner
        _MruList.Clear()
        _mru = RecentMenu
        ' When the owner's menus are merged, this item replaces the matching item in the target.
        ' Building now leaves the item disabled while the list is empty.
        _mru.MergeAction = MergeAction.Replace
        buildMenu()
    End Sub


    Public Sub AddItem(ByVal filePath As String)
        ' A path already listed is moved, not duplicated: with [A,B,C], AddItem(C) gives [C,A,B].
        ' The list itself has no length limit; MaxItems caps only the visible entries.
        Dim index As Integer = itemExists(filePath)
        If index >= 0 Then _MruList.RemoveAt(index)
        Dim newItem As New MruItem
        newItem.FilePath = filePath
        _MruList.Insert(0, newItem)
        buildMenu()
    End Sub


    Const xmlDocNode As String = "mruList"
    ''' <summary>
    ''' Entries read from the file are appended after any already in the list; the list is not
    ''' cleared first.
    ''' </summary>
    Public Sub Load()
        If IO.File.Exists(FileName) = True Then
            ' Open the XML Document and see if it will open correctly
            Dim XmlDoc As XmlDocument = New XmlDocument
            Try
                XmlDoc.Load(FileName)
                ' If the file is valid XML we can carry on to get the items

                For Each node As XmlNode In XmlDoc.GetElementsByTagName(xmlDocNode).Item(0).ChildNodes
                    Dim fileON As String = node.Attributes.ItemOf("path").Value
                    If _storeRelativePaths = True Then
                        ' Resolves the stored path against the program folder's parent; a stored
                        ' absolute path stays unchanged, because Path.Combine keeps a rooted last
                        ' part.
                        fileON = transformPath(fileON, False)
                    End If
                    If fileExists(fileON) = True Then
                        Dim objItem As New MruItem
                        objItem.FilePath = fileON
                        _MruList.Add(objItem)
                    End If
                Next
                buildMenu()
            Catch ex As XmlException

                Dim xEx As MruException
                xEx.ErrorType = MruException.MruErrorType.FileWontOpen
                xEx.innerException = ex.Message
                xEx.message = "Error opening the MRU Settings File"
                RaiseEvent MruError(xEx)

            End Try
            ' Else, if the file does not exist, or we are unable to read it exit quickly
            ' Make sure that error properties are populated if required
        Else
            Dim xEx As MruException
            xEx.ErrorType = MruException.MruErrorType.FileNotFound
            xEx.innerException = String.Concat("File: ", FileName)
            xEx.message = "The MRU Settings file could not be found"

        End If
    End Sub
    Public Sub Clear()
        ' Shared by the menu's clear entry and the dialog's Clear button; answering No leaves the
        ' list untouched.
        Dim res As MsgBoxResult = MsgBox("Are you sure you want to clear the MRU list?", vbYesNo + vbQuestion, "Clear MRU list?")
        If res = vbYes Then
            _MruList.Clear()
            buildMenu()
        End If
    End Sub

    Public Sub Save()
        ' Only the folder must already exist; XmlDocument.Save creates or overwrites the file.
        If IO.Directory.Exists(IO.Path.GetDirectoryName(FileName)) Then
            Dim XmlDoc As New XmlDocument
            XmlDoc.AppendChild(XmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing))
            Dim xmlNode As XmlElement = XmlDoc.CreateElement(xmlDocNode)
            For Each item As MruItem In _MruList
                Dim xEl As XmlElement = XmlDoc.CreateElement("item")
                Dim xAt As XmlAttribute = XmlDoc.CreateAttribute("path")

                Dim savePath As String = item.FilePath
                ' Every entry is written, including those beyond MaxItems that the menu hides.
                If _storeRelativePaths = True Then savePath = transformPath(savePath)
                xAt.Value = savePath
                xEl.Attributes.Append(xAt)
                xmlNode.AppendChild(xEl)
            Next
            XmlDoc.AppendChild(xmlNode)
            Try
                XmlDoc.Save(FileName)
            Catch ex As Exception When TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Dim xEx As MruException
                xEx.ErrorType = MruException.MruErrorType.NoSave
                ' With no inner exception, the ?. operator yields Nothing, so the text is just the
                ' message and a carriage return.
                xEx.innerException = ex.Message & vbCr & ex.InnerException?.ToString
                xEx.message = "Unable to save the MRU list to file"

                RaiseEvent MruError(xEx)
            End Try
        Else
            Dim xEx As MruException
            xEx.ErrorType = MruException.MruErrorType.NonExistantDir
            xEx.innerException = String.Concat("Path: ", IO.Path.GetDirectoryName(FileName))
            xEx.message = "Path to file doesn't exist"
            RaiseEvent MruError(xEx)
        End If
    End Sub

    Private WithEvents _frm As New Form
    Private WithEvents _listbox As New ListBox
    Private _tt As New ToolTip
    Private WithEvents _btnClear As New Button
    Private WithEvents _btnOpen As New Button


    ''' <summary>
    ''' Each call builds a new dialog; assigning the WithEvents fields reattaches the Handles
    ''' methods below to the new controls.
    ''' </summary>
    Public Sub showFullList()
        _frm = New Form
        _listbox = New ListBox
        _btnClear = New Button
        _btnOpen = New Button

        _frm.Height = 300
        _frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        _frm.Text = _owner.Text & " | " & "Recent List"
        _frm.StartPosition = FormStartPosition.CenterParent
        _frm.Font = _owner.Font

        _listbox.IntegralHeight = False
        _listbox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        ' The list fills the client area except a 40-pixel strip at the bottom for the buttons.
        _listbox.Height = _frm.ClientSize.Height - 40
        _listbox.Width = _frm.Width
        _listbox.BorderStyle = BorderStyle.None
        _listbox.Font = _owner.Font
        _listbox.BackColor = Color.White
        _listbox.Margin = New Padding(5)

        _frm.Controls.Add(_listbox)

        _tt.ToolTipTitle = "Files full absolute path"
        _tt.UseAnimation = True
        _tt.UseFading = True

        _btnClear.Text = "&Clear"
        _btnClear.Top = _listbox.Bottom + 10
        _btnClear.Left = 10
        _btnClear.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        _frm.Controls.Add(_btnClear)

        _btnOpen.Text = "&Open"
        _btnOpen.Top = _listbox.Bottom + 10
        _btnOpen.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        _frm.Controls.Add(_btnOpen)

        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add("Path")
        Dim maxWidth As Integer = 0
        Dim gr As Graphics = _frm.CreateGraphics
        For Each item As MruItem In _MruList
            Dim pos As Integer = _MruList.IndexOf(item) + 1
            ' Numbers are 1-based positions, matching the numbering in the menu.
            Dim txt As String = pos.ToString & "  " & item.Name
            ' The widest label is tracked so the dialog can be sized to fit it; MeasureString
            ' returns a Single, which is narrowed to Integer here.
            Dim newWidth As Integer = gr.MeasureString(txt, _listbox.Font).Width

            If newWidth > maxWidth Then maxWidth = newWidth
            Dim dr As DataRow = dt.NewRow
            dr("Name") = txt
            dr("Path") = item.FilePath
            dt.Rows.Add(dr)
        Next
        gr.Dispose()

        ' Rows show the numbered short name, while SelectedValue returns the full path from the
        ' Path column.
        _listbox.DataSource = dt
        _listbox.DisplayMember = "Name"
        _listbox.ValueMember = "Path"

        ' For a widest label of 300 with no padding, the form is 320 wide and Open sits at 320 −
        ' 75 − 25 = 220 with the default button width of 75.
        _frm.Width = maxWidth + _frm.Padding.Left + _frm.Padding.Right + 20
        _btnOpen.Left = _frm.Width - _btnOpen.Width - 25
        _frm.MinimumSize = New Drawing.Size(_frm.Width, _frm.Height)
        _frm.ShowDialog(_owner)
        ' A form shown with ShowDialog is not disposed when it closes; its list and buttons go with it.
        _frm.Dispose()

    End Sub


    ''' <summary>
    ''' Relative paths are taken against the program folder's parent. For folder C:\App\Bin,
    ''' C:\App\Data\f.txt becomes Data\f.txt and C:\Other\f.txt becomes ..\Other\f.txt.
    ''' </summary>
    Private Function transformPath(ByVal filePath As String, Optional Relative As Boolean = True) As String
        Dim retVal As String = ""
        Dim currDir As String = My.Application.Info.DirectoryPath
        If Relative = True Then
            Dim cur() As String = filePath.Split("\")
            Dim exe() As String = currDir.Split("\")
            ' A file on a different drive root than the program folder has no relative form, so its
            ' full path is kept.
            If cur(0) <> exe(0) Then Return filePath
            Dim i As Integer
            ' The common part ends at the program folder's parent at most, and before the file name.
            For i = 1 To Math.Min(cur.Length, exe.Length) - 2
                If cur(i) <> exe(i) Then Exit For
            Next
            ' After the loop, i is the first unmatched part; every program-folder part from i up
            ' to the parent adds one "..\".
            For j As Integer = 1 To exe.Length - (i + 1)
                retVal &= "..\"
            Next
            retVal &= String.Join("\", cur, i, cur.Length - i)
        Else
            ' Reverses the relative form by joining it to the program folder's parent and
            ' normalising the result.
            retVal = IO.Path.GetFullPath(IO.Path.Combine(currDir, "..", filePath))
        End If

        Return retVal
    End Function


    Private Function fileExists(ByVal filePath As String) As Boolean
        If _validate = False Then Return True
        Return IO.File.Exists(filePath)
    End Function

    ''' <summary>
    ''' Returns the index of the first entry with exactly this path, or -1 when none matches.
    ''' </summary>
    Private Function itemExists(ByVal filepath As String) As Integer
        Dim z As Integer = -1
        If _MruList.Count = 0 Then
            Return z
        End If

        For i As Integer = 0 To _MruList.Count - 1
            If _MruList(i).FilePath = filepath Then
                z = i
                Exit For
            End If
        Next
        Return z
    End Function

    Private Structure MruItem
        Public Property FilePath As String
        Public ReadOnly Property Name() As String
            Get
                ' Keeps the first 3 characters, an ellipsis and the last Width − 4 characters: at
                ' Width 35, a 50-character path becomes 3 + 1 + 31 = 35 characters, and paths of
                ' 31 characters or fewer stay whole.
                Dim eplipses As Integer = 3
                Dim len As Integer = MRUMenu.Width - eplipses - 1
                Dim item As String = FilePath
                If FilePath.Length - len > 0 Then
                    item = FilePath.Substring(0, eplipses) & "…" & FilePath.Substring(FilePath.Length - len)
                End If
                Return item
            End Get
        End Property
    End Structure

    Private Sub buildMenu()
        Dim objMruItem As New MruItem
        Dim i As Integer = 1
        _mru.DropDownItems.Clear()
        For Each objMruItem In _MruList
            Dim itm As New EventArgs
            ' The label shows the shortened name, while Tag and the tooltip keep the full path
            ' that mruClick raises.
            Dim menuITem As ToolStripMenuItem = _mru.DropDownItems.Add(i.ToString & " " & objMruItem.Name, Nothing, AddressOf mruClick)
            menuITem.Tag = objMruItem.FilePath
            menuITem.ToolTipText = objMruItem.FilePath
            menuITem.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' Stops once the entry at position MaxItems has been added, so at most MaxItems files
            ' are listed.
            If _MruList.IndexOf(objMruItem) + 1 = MaxItems Then Exit For
            i += 1
        Next
        ' "More…" appears only when some entries are hidden and opens the full-list dialog.
        If _MruList.Count > MaxItems Then
            _mru.DropDownItems.Add("More…", Nothing, AddressOf showFullList)
        End If

        If _MruList.Count > 0 And _showClear = True Then
            _mru.DropDownItems.Add("-")
            Dim menuITem As ToolStripMenuItem = _mru.DropDownItems.Add(_showClearText, Nothing, AddressOf Clear)

        End If
        ' An empty list disables the menu item, so its drop-down cannot open.
        _mru.Enabled = Not (_MruList.Count = 0)

    End Sub
    Private Sub openSelected()
        _frm.Hide()
        _frm.Close()
        ' SelectedValue is the Path column of the selected row, bound in showFullList.
        RaiseEvent mruItemClick(_listbox.SelectedValue)
    End Sub
    Public Event mruItemClick(ByVal mruPath As String)

    Private Sub mruClick(ByVal sender As ToolStripMenuItem, ByVal e As EventArgs)
        RaiseEvent mruItemClick(sender.Tag)
    End Sub


    Public Event MruError(ByVal ex As MruException)
    ''' <summary>
    ''' A plain structure handed to MruError handlers as data, not an Exception type.
    ''' </summary>
    Public Structure MruException
        Public Property ErrorType As MruErrorType
        Dim innerException As String
        Dim message As String
        Enum MruErrorType
            FileNotFound = 1
            FileWontOpen = 2
            NoSave = 3
            NonExistantDir = 4
        End Enum
    End Structure

    Private Sub mruListDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.DoubleClick
        _frm.Hide()
        _frm.Close()
        RaiseEvent mruItemClick(_listbox.SelectedValue)
    End Sub
    Private Sub mruListClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.SelectedIndexChanged
        Dim path As String = _listbox.SelectedValue.ToString
        ' During data binding, SelectedValue can be the DataRowView itself, whose text is its type
        ' name; no tooltip is shown then.
        If path = "System.Data.DataRowView" Then Exit Sub
        ' Shows the full path just below the dialog for 2000 ms.
        _tt.Show(path, _frm, 0, _frm.Height, 2000)
    End Sub

    Private Sub _frm_KeyPressed(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _frm.KeyUp
        If e.KeyCode = Keys.Escape Then _frm.Close()
    End Sub
    Private Sub _listbox_KeyPressed(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _listbox.KeyUp
        If e.KeyCode = Keys.Escape Then _frm.Close()
        ' Enter opens the selected entry just as a double-click or the Open button does.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then openSelected()
    End Sub

    Private Sub _btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnClear.Click
        Clear()
        ' A cleared list leaves nothing to show or open.
        If _MruList.Count = 0 Then _frm.Close()
    End Sub

    Private Sub _btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnOpen.Click
        openSelected()
    End Sub
End Class
End Namespace
