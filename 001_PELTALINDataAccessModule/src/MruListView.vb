Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms
Imports PELTALIN.ErrorModule.ExceptionHandling

''' <summary>
''' MruListView implementes the ListView-based Most Recently Used file manager.
''' Mru of Tag = Filename, .Text = Name in Display
''' </summary>
''' <remarks></remarks>
Public Class MruListView
   Inherits MruBase

   Protected listView As ListView
   Protected firstListViewItem As ListViewItem

   ''' <summary>
   ''' MruListViewItem is user-provided derived class of ListViewItem.
   ''' carries file name (Tag) and display name (Text) with the ListViewItem.
   ''' This will be found by the typical ListView search functions.
   ''' </summary>
   ''' <remarks></remarks>
   Public Class MruListViewItem
      Inherits ListViewItem


      Public Sub New()

         MyBase.New()

         ' Tag starts as an empty string, so Filename returns "" rather than Nothing before a name
         ' is set.
         Tag = ""

      End Sub

      Public Sub New(ByVal theFilename As String, ByVal entryname As String)

         MyBase.New()

         Tag = theFilename
         Text = entryname

      End Sub


      Public Property Filename() As String
         Get
            ' The file name lives in Tag. CStr fails if Tag holds something that is not a string.
            Return CStr(Tag)
         End Get
         Set(ByVal value As String)
            Tag = value
         End Set
      End Property

   End Class


   ''' <summary>
   ''' Usual constructor: ListView defining menu to which MRU files are added.
   ''' Defines MruListViewItem objects created to be added during Add Files.
   ''' </summary>
   ''' <param name="listView"></param>
   ''' <remarks></remarks>
   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler)

      ' Passes no MRU file and 4 entries, so nothing is loaded at construction.
      Me.New(listView, myClickedHandler, Nothing, False, 4)

   End Sub

   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler, ByVal maxEntries As Integer)

      Me.New(listView, myClickedHandler, Nothing, False, maxEntries)

   End Sub

   ''' <summary>
   ''' 1st Overload
   ''' </summary>
   ''' <param name="listView"></param>
   ''' <param name="myClickedHandler"></param>
   ''' <param name="m_filename"></param>
   ''' <remarks></remarks>
   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler, ByVal m_filename As String)

      Me.New(listView, myClickedHandler, m_filename, True, 4)

   End Sub

   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler, ByVal m_filename As String, ByVal maxEntries As Integer)

      Me.New(listView, myClickedHandler, m_filename, True, maxEntries)

   End Sub

   ''' <summary>
   ''' 2nd Overload - Parameterized constructor spec'ing existing csv file containing MRU list.
   ''' </summary>
   ''' <param name="listView"></param>
   ''' <param name="myClickedHandler"></param>
   ''' <param name="m_filename"></param>
   ''' <param name="m_loadFromFile">Set true to read filenames at construction.
   '''  This is usually the case but is false when testing.</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler, ByVal m_filename As String, ByVal m_loadFromFile As Boolean)

      Me.New(listView, myClickedHandler, m_filename, m_loadFromFile, 4)

   End Sub

   Public Sub New(ByVal listView As ListView, ByVal myClickedHandler As ClickedHandler, ByVal m_filename As String, ByVal m_loadFromFile As Boolean, ByVal maxEntries As Integer)

      MyBase.New()

      m_maxShortenPathLength = 92

      Me.Init(listView, myClickedHandler, m_filename, m_loadFromFile, maxEntries)

   End Sub

   ' MenuItems were being passed thru this way
   Protected Sub Init(ByVal listViewControl As ListView, ByVal myClickedHandler As ClickedHandler, ByVal m_filename As String, ByVal m_loadFromFile As Boolean, ByVal maxEntries As Integer)

      If listViewControl Is Nothing Then
         Throw New ArgumentNullException("listView")
      End If

      ' Stored directly, so the 4 to 16 clamp in the MaxEntries setter does not apply to this
      ' value.
      m_maxEntries = maxEntries
      m_clickedHandler = myClickedHandler
      Me.listView = listViewControl

      ' Initialize
      If (m_filename Is Nothing) = False Then
         Me.MruFilename = m_filename

         ' Loading happens only when a file name was given. Without one, the list starts empty.
         If m_loadFromFile Then
            LoadFromFile()
         End If
      End If

   End Sub


   ''' <summary>
   ''' Process mouse clicks and invoke the callback function if a MruListViewItem is selected.
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub listView_Click(ByVal sender As Object, ByVal e As EventArgs)

      OnClick(listView.SelectedItems, e)

   End Sub


   ''' <summary>
   ''' Process mouse clicks and invoke the callback function if a MruListViewItem is selected.
   ''' </summary>
   ''' <param name="sender">The selected items of the ListView.</param>
   ''' <remarks>A wrapper for calling the user's callback.</remarks>
   Protected Sub OnClick(ByVal sender As Object, ByVal e As EventArgs)

      Dim selCol As ListView.SelectedListViewItemCollection

      selCol = TryCast(sender, ListView.SelectedListViewItemCollection)

      If selCol IsNot Nothing AndAlso selCol.Count > 0 Then

         Dim myItem As MruListViewItem

         ' Only the first selected item counts. Items that are not MruListViewItem are ignored.
         myItem = TryCast(selCol.Item(0), MruListViewItem)

         If myItem IsNot Nothing Then
            ' The handler gets the entry number, which is the list index minus StartIndex, plus
            ' the full file name.
            m_clickedHandler.Invoke(ListViewItems.IndexOf(myItem) - StartIndex, myItem.Filename)
         End If
      End If ' one selected

   End Sub

#Region "Overridden Abstract Interface Methods"

   Public Overridable ReadOnly Property ListViewItems() As ListView.ListViewItemCollection
      Get
         Return listView.Items
      End Get
   End Property
   ''' <summary>
   ''' Give access the default value.
   ''' </summary>
   ''' <value></value>
   ''' <remarks></remarks>
   Public Overrides Property MaxEntries() As Integer
      Get
         Return m_maxEntries
      End Get
      Set(ByVal Value As Integer)

         ' Values are clamped to 4..16. Trimming runs only for values of 16 or less.
         If Value > 16 Then
            m_maxEntries = 16
         Else

            Dim maxEntryIndex As Integer

            If Value < 4 Then
               m_maxEntries = 4
            Else
               m_maxEntries = Value

            End If

            ' Removing at StartIndex + max again and again drops the oldest entries, because later
            ' items shift down. Example: StartIndex 0, 6 entries, max 4 removes index 4 twice.
            maxEntryIndex = Me.StartIndex + m_maxEntries

            While m_numEntries > m_maxEntries

               ListViewItems.RemoveAt(maxEntryIndex)
               m_numEntries -= 1

            End While

         End If 'valid value
      End Set
   End Property

   Protected Overridable Sub SetFirstFileByListView(ByVal item As ListViewItem)

      firstListViewItem = item

   End Sub

   ''' <summary>
   ''' Set the file as the first to be displayed in the list.
   ''' </summary>
   ''' <param name="number">Index of the file value to set as first.</param>
   ''' <remarks>Number is off by Me.StartIndex from the ListViewItem index.</remarks>
   Public Overrides Sub SetFirstFile(ByVal number As Integer)

      ' Entry 0 is already first, so only entries 1 to m_numEntries-1 are moved.
      If number > 0 AndAlso m_numEntries > 1 AndAlso number < m_numEntries Then

         Dim movedItem As ListViewItem

         movedItem = ListViewItems.Item(Me.StartIndex + number)

         ListViewItems.RemoveAt(Me.StartIndex + number)
         ListViewItems.Insert(Me.StartIndex, movedItem)

         ' The moved item becomes the anchor that StartIndex is measured from.
         Me.SetFirstFileByListView(movedItem)

         ' Entries have changed, do fixup
         FixupPrefixes(0)

      End If ' if (number > 0 && m_numEntries > 1 && number < m_numEntries)

   End Sub

   ''' <summary>
   ''' Remove file from list and menu items.
   ''' "number" is used in Menu see notes in MenuItems version
   ''' </summary>
   ''' <param name="number"></param>
   ''' <remarks></remarks>
   Public Overrides Sub RemoveFile(ByVal number As Integer)

      ' "number" is the key here see notes in MenuItems version

      If number >= 0 AndAlso number < m_numEntries Then

         Dim startingIndex As Integer

         startingIndex = Me.StartIndex

         Me.RemoveItemAtIndex(startingIndex + number)

         ' Are we deleting the first one?
         ' if so, need to do something if there are still more
         ' one file or more (m_numEntries > 1
         If (number = 0) And (m_numEntries > 1) Then
            ' The anchor item was just removed, so IndexOf would return -1. Re-anchor on the item
            ' that now sits at the old start.
            If ListViewItems.Count > 1 Then
               Dim firstItem As MruListViewItem

               firstItem = CType(ListViewItems.Item(startingIndex), MruListViewItem)

               Me.SetFirstFileByListView(firstItem)

            End If

         End If ' number = 0
         If number < m_numEntries Then
            Me.FixupPrefixes(number)
         End If

      End If ' number valid

   End Sub

   ''' <summary>
   ''' Return the file string for the specified entry.
   ''' </summary>
   ''' <param name="number">The entry for which to return a string.</param>
   ''' <remarks>Number is off by Me.StartIndex from the MenuItem index.</remarks>
   Public Overrides Function GetFileAt(ByVal number As Integer) As String

      ' Out-of-range numbers throw here. A short list returns "" below instead.
      If number < 0 OrElse number >= m_numEntries Then
         Throw New ArgumentOutOfRangeException("number")
      End If

      If ListViewItems.Count > 0 Then
         If ListViewItems.Count > Me.StartIndex + number Then
            ' Reads at StartIndex + number.
            Return CType(ListViewItems.Item(Me.StartIndex + number), MruListViewItem).Filename
         Else
            Return ""
         End If

      Else

         Return ""

      End If

   End Function


   Public Overrides Sub AddFile(ByVal filename As String, ByVal entryname As String)

      ' Every exception, including the argument checks below, is logged and swallowed. Callers
      ' never see them.
      Try
         ' Validate the input variable
         If filename Is Nothing Then
            Throw New ArgumentNullException("filename")
         End If

         If filename.Length = 0 Then
            Throw New ArgumentException("filename")
         End If

         ' Determine if the file is already in the list.
         If m_numEntries > 0 Then

            ' Determine if the file is already listed.
            Dim filenamePosition As Integer

            Dim fileNumber As Integer

            ' If the "filename" (always full path) is already in the list, raise it to the top.
            filenamePosition = FindFilenameMenuIndex(filename)
            ' filenamePosition is a list index. Subtract StartIndex to get the entry number. A
            ' match that is already first is left in place by SetFirstFile.
            If filenamePosition >= 0 Then
               ' The file is already in the list, so set the file as the most recently used.

               fileNumber = filenamePosition - StartIndex

               Me.SetFirstFile(fileNumber)

               Return

            End If ' filename already in the list

         End If ' m_numEntries > 0

         ' Add to the bottom or replace an existing entry.
         If m_numEntries < m_maxEntries Then

            ' The list isn't full, so add the file to the bottom.
            Dim newItem As MruListViewItem

            newItem = New MruListViewItem(filename, FixupEntryname(0, entryname))
            ' StartIndex is -1 when the anchor item is no longer in the list.
            If Me.StartIndex = -1 Then ' included for regression testing
               ListViewItems.Insert(1, newItem)
            Else
               ListViewItems.Insert(Me.StartIndex, newItem)
            End If

            ' The new item becomes the anchor, so it counts as entry 0 and later items shift down.
            Me.SetFirstFileByListView(newItem)

            ' m_numEntries is incremented before the branch. FixupPrefixes starts at 1 because the
            ' new item takes position 0.
            If Interlocked.Increment(m_numEntries) = 1 Then

               ' Add file implicitly to an empty list is adding the first file,
               ' so Enable ourselves.
               Me.Enable()
            Else
               ' Entries have changed, do fixup
               Me.FixupPrefixes(1)
            End If


         Else

            ' The list is full, so replace the oldest file with this one, and move it to the top.
            Dim oldestItem As MruListViewItem
            Dim i As Integer

            If m_numEntries > 1 Then

               ' Index of the last entry. Example: StartIndex 0 with 4 entries gives 3.
               i = Me.StartIndex + m_numEntries - 1

               ' If the list is shorter than expected, use its last item
               If Not (ListViewItems.Count > i) Then
                  i = ListViewItems.Count - 1
               End If

               ' Get the oldest file now listed last in the list.
               oldestItem = CType(ListViewItems.Item(i), MruListViewItem)
               ' The oldest item object is reused and moved to the top, so the item count and
               ' m_numEntries stay unchanged.
               ListViewItems.RemoveAt(i)

               ' Replace the filename in the item.
               oldestItem.Text = FixupEntryname(0, entryname)
               oldestItem.Filename = filename

               ' Put it back in the list.
               Me.ListViewItems.Insert(Me.StartIndex, oldestItem)

               Me.SetFirstFileByListView(oldestItem)

               ' Entries have changed, do fixup
               Me.FixupPrefixes(1)

            End If 'there were files to replace


         End If

      Catch ex As Exception
         LogExceptionInHandler(ex, False)
      End Try

   End Sub


   ''' <summary>
   ''' Removes the list item at the given index.
   ''' </summary>
   ''' <remarks></remarks>
   Public Overrides Sub RemoveItemAtIndex(ByVal index As Integer)
      ' index is usually between start and end
      ListViewItems.RemoveAt(index)
   End Sub

   ''' <summary>
   ''' index is a raw list index, not an entry number.
   ''' </summary>
   Protected Overrides Sub RenameFile(ByVal index As Integer, ByVal newEntryname As String, ByVal newFilename As String)

      Dim item As MruListViewItem

      item = CType(ListViewItems.Item(index), MruListViewItem)
      item.Text = FixupEntryname(0, newEntryname)
      item.Filename = newFilename

   End Sub


#End Region

#Region "Overridden Abstract Internal Methods"
   Protected Overrides Sub Enable()

      ' Does nothing in ListView version... Override in other derived classes

   End Sub

   Protected Overrides Sub Disable()

      ' Does nothing in ListView version... Override in other derived classes

   End Sub

   Protected Overrides Sub FixupPrefixes(ByVal startNumber As Integer)
      If startNumber < 0 Then
         startNumber = 0
      End If

      ' Exit if starting number is not less than the max number of entries
      If startNumber >= m_maxEntries Then
         Return
      End If

      Dim i As Integer
      ' Iterate through all the list entries starting at startNumber,
      ' fixing up the number prefixes.
      i = Me.StartIndex + startNumber
      While (i < EndIndex)

         ' Skips index -1, which StartIndex yields when the anchor item is missing from the list.
         If i <> -1 Then
            If ListViewItems.Count > i Then
               ' FixupEntryname returns the text unchanged in this class, so this matters only
               ' where a derived class overrides it.
               ListViewItems.Item(i).Text = Me.FixupEntryname(startNumber, ListViewItems.Item(i).Text)
            End If
         End If

         i += 1
         startNumber += 1

      End While

   End Sub

   Public Overrides ReadOnly Property StartIndex() As Integer
      Get
         If firstListViewItem Is Nothing Then
            ' With no anchor, StartIndex equals Count, so the first insert appends after any
            ' existing items.
            Return ListViewItems.Count
         Else
            Return ListViewItems.IndexOf(firstListViewItem)
         End If
      End Get
   End Property

   Public Overrides ReadOnly Property EndIndex() As Integer
      Get
         ' One past the last entry.
         Return Me.StartIndex + m_numEntries
      End Get
   End Property

   Public Overrides Function FixupEntryname(ByVal number As Integer, ByVal entryname As String) As String

      Return entryname

   End Function

#End Region

End Class
