Option Strict Off
Option Explicit On
Public Class clsBUSet
	' Tracks a backup Set.
	
	Private mSpecs As Collection ' collection of clsBUSetItems.
	
    Private mSetID As Long
    Private mSetName As String
	Private mSetAutoSelect As Boolean
	
	Public Sub New()
		On Error Resume Next
		mSpecs = New Collection
	End Sub
	
	Public Property SetID() As Long
		Get
			SetID = mSetID
		End Get
		Set(ByVal Value As Long)
			mSetID = Value
		End Set
	End Property
	
	Public Property SetName() As String
		Get
			SetName = mSetName
		End Get
		Set(ByVal Value As String)
			mSetName = Value
		End Set
	End Property
	
	Public Property AutoSelect() As Boolean
		Get
			AutoSelect = mSetAutoSelect
		End Get
		Set(ByVal Value As Boolean)
			mSetAutoSelect = Value
		End Set
	End Property
	
	Public Function BUItemLoad(ByVal lngId As Long, ByVal sFilePath As String, ByVal sFilename As String, ByVal sfileext As String, ByVal intType As Integer, ByVal intStatus As Integer) As Boolean
		
		' A failure before the add shows a message and returns False.
		On Error GoTo ErrHand
		Dim sKey As String
		Dim o As clsBUSetItem
		
		
		Select Case intType
			Case 1 'file
				' Files join path and name with "\" directly, e.g. "C:\Data" and "a.txt" give
				' "C:\Data\a.txt". Other types go through AppendBS.
				sKey = sFilePath & "\" & sFilename
			Case 2 ' folder
				sKey = AppendBS(sFilePath) & sFilename
		Case Else
				sKey = AppendBS(sFilePath) & sFilename
		End Select
		
		' create new set item reference.
		o = New clsBUSetItem
		
		' set values.
		With o
            .Key = sKey
			.RcdID = lngId
			.FilePath = sFilePath
			.FileName = sFilename
			.FileExt = sfileext
			.BackupType = intType
			.Permanent = True
			.Status = intStatus
			.DBStatus = intStatus
		End With
		
		' add item to set.
		On Error Resume Next
		mSpecs.Add(o, sKey)
		o = Nothing
		
		BUItemLoad = True
		
ExitHere: 
		Exit Function
		
ErrHand: 
		MsgBox("Error in BUItemLoad(). " & "Error Number: " & Err.Number & " Description: " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "MideRia-BUSet")
		Resume ExitHere
	End Function
End Class
