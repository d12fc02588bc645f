' Searches under a root path, either for directories matching a pattern or for files, and builds a
' TreeView of the directory hits. A caller constructs it with the root, search option, pattern and
' path separator, runs SearchDir, SearchFiles or SearchFilesTopOnly, and then checks IsCompleted
' and IsError. WriteNodeList must follow a successful SearchDir, since it walks ResultSet. It adds
' one node per path segment under a root node and calls AddNextNodes to fill in subfolders read
' from disk. WriteNodeList also rewrites the stored root path, so any later search uses the
' normalized form.
Imports System.IO
Imports System.Collections.ObjectModel
Public Class Thread_Search
	Private _MyPath As String
	Private _MySearchOption As FileIO.SearchOption
	Private _MySearchString As String
	Private _MyDirs As ReadOnlyCollection(Of String)
	Private _IsCompleted As Boolean = False
	Private _IsError As Boolean = False
	Private _MyBasicPath As String
	Private _SingleSep As String
	Private _DoubleSep As String
	''' <summary>
	''' In-memory tree owned by this object; WriteNodeList clears and refills it on each call.
	''' </summary>
	Private _NodesList As New TreeView
	Private _AllFiles As ReadOnlyCollection(Of String)
	Private _MyString As String

	Public ReadOnly Property AllFiles() As ReadOnlyCollection(Of String)
		Get
			Return _AllFiles
		End Get
	End Property

	Public ReadOnly Property NodesList() As TreeView
		Get
			Return _NodesList
		End Get
	End Property
	Public ReadOnly Property ResultSet() As ReadOnlyCollection(Of String)
		Get
			Return _MyDirs
		End Get
	End Property

	Public ReadOnly Property IsError() As Boolean
		Get
			Return _IsError
		End Get
	End Property
	''' <summary>
	''' Writable so a caller can reset it between runs; each search method and WriteNodeList set it
	''' to True when they finish.
	''' </summary>
	Public Property IsCompleted() As Boolean
		Get
			Return _IsCompleted
		End Get
		Set(ByVal value As Boolean)
			_IsCompleted = value
		End Set
	End Property

	Public ReadOnly Property SearchOption() As FileIO.SearchOption
		Get
			Return _MySearchOption
		End Get
	End Property

	Public Sub New(ByVal MyPath As String, ByVal MySearchOption As FileIO.SearchOption, ByVal MySearchString As String, ByVal SingleSep As String)
		_MyPath = MyPath
		_MySearchOption = MySearchOption
		_MySearchString = MySearchString
		_SingleSep = SingleSep
		' WriteNodeList uses this to collapse doubled separators.
		_DoubleSep = _SingleSep & _SingleSep
	End Sub

	Public ReadOnly Property SearchString() As String
		Get
			Return _MySearchString
		End Get
	End Property

	Public Sub SearchDir()
		Try
			_MyDirs = My.Computer.FileSystem.GetDirectories(_MyPath, _MySearchOption, _MySearchString)
			' Set only after a successful search. On an exception it stays False and IsError is set.
			_IsCompleted = True
		Catch ex As Exception
			MyFunctions.ErrMsg(ex.Message, "Search Directory")
			_IsError = True
		Finally
		End Try
	End Sub

	Public Sub WriteNodeList()
		Dim NewNode As New TreeNode, FoundChild As Boolean
		_NodesList.Nodes.Clear()
		' Trim the trailing separator and collapse doubled ones after the first character, so a
		' share path (\\server\share) keeps its leading pair and StartNodeLength matches the
		' prefix of each result path.
		If _MyPath.EndsWith(_SingleSep) Then
			_MyPath = _MyPath.Substring(0, _MyPath.Length - 1)
		End If
		_MyPath = Left(_MyPath, 1) & Mid(_MyPath, 2).Replace(_DoubleSep, _SingleSep)
		' Example: "C:\Data\" becomes "C:\Data", length 7, so a hit "C:\Data\A\B" is cut at index
		' 8 to "A\B", giving the segments A and B.
		Dim StartNodeLength As Integer = _MyPath.Length
		Dim StringList() As String = Split(_MyBasicPath, _SingleSep)
		Dim Counter As Integer = StringList.Length - 1
		_NodesList.Nodes.Add(_MyPath, _MyPath)
		NewNode = _NodesList.Nodes(0)
		For I As Integer = 1 To Counter
			NewNode = NewNode.Nodes.Add(_MyBasicPath, StringList(I))
		Next
		' Each hit is walked segment by segment from the last base node. A child whose text
		' matches is reused and a new one is added otherwise, so shared parents appear once.
		For Each fileName As String In Me.ResultSet
			Dim ActNode As TreeNode = NewNode
			fileName = fileName.Substring(StartNodeLength + 1)
			StringList = Split(fileName, _SingleSep)
			Counter = StringList.Length - 1
			For I As Integer = 0 To Counter
				FoundChild = False
				For Each CheckNode As TreeNode In ActNode.Nodes
					If CheckNode.Text = StringList(I) Then
						ActNode = CheckNode
						FoundChild = True
						Exit For
					End If
				Next
				If Not FoundChild Then
					ActNode = ActNode.Nodes.Add(_MyBasicPath, StringList(I))
				End If
			Next
			' Fills the hit's direct subfolders, then every subfolder below them, recursively.
			AddNextNodes(ActNode)
			ActNode.Expand()
			For Each tNode As TreeNode In ActNode.Nodes
				AddNextNodes(tNode, , True)
			Next
		Next
		_IsCompleted = True
	End Sub

	Public Function AddNextNodes(ByVal MyNode As TreeNode, _
		Optional ByVal OnlyOne As Boolean = False, _
		Optional ByVal Recursive As Boolean = False) As Boolean
		Dim MyDir As String
		Dim AllDir() As String
		Dim Split() As String
		Dim ResultNode As TreeNode
		Dim ErrorMessage As String
		Try
			' FullPath joins node texts with the tree's PathSeparator, so it rebuilds the disk
			' path only when that matches the separator given here. When no subfolders are found,
			' the existing children are left as they are.
			AllDir = Directory.GetDirectories(MyNode.FullPath & _SingleSep)
			If AllDir.Length > 0 Then 'Please make sure that the following line stays the way it is. Otherwise the treenodes will be available twice and each directory will appear twice in the tree-view.
				MyNode.Nodes.Clear()
				' OnlyOne adds just the first subfolder; otherwise each subfolder gets a node
				' keyed by its full path, with its last segment as text and image indexes 1.
				If OnlyOne Then
					Split = AllDir(0).Split(_SingleSep)
					ResultNode = MyNode.Nodes.Add(AllDir(0), Split(Split.Length - 1), 1, 1)
				Else
					For Each MyDir In AllDir
						Split = MyDir.Split(_SingleSep)
						ResultNode = MyNode.Nodes.Add(MyDir, Split(Split.Length - 1), 1, 1)
						If Recursive Then
							If Not AddNextNodes(ResultNode, , Recursive) Then Return False
						End If
					Next
				End If
			End If
		Catch ex As Exception
			ErrorMessage = My.Resources.ErrMsg & vbNewLine & ex.Message & vbNewLine & My.Resources.ErrQuestion
			' No ends the filling: False goes back up through the recursion.
			If MsgBox(ErrorMessage, MsgBoxStyle.YesNo, "Add Next Nodes") = MsgBoxResult.No Then
				Return False
			End If
		End Try
		Return True
	End Function

	Public Sub SearchFiles()
		' Get the files.
		_AllFiles = My.Computer.FileSystem.FindInFiles(_MyPath, _MySearchString, True, _MySearchOption)
		Application.DoEvents()
		_IsCompleted = True

	End Sub
	Public Sub SearchFilesTopOnly()
		' Lists only the root's top-level files; the search string and option are ignored.
		_AllFiles = My.Computer.FileSystem.GetFiles(_MyPath)
		Application.DoEvents()
		_IsCompleted = True
	End Sub

End Class
