Option Strict Off
Option Explicit On
Public Class clsBUSetItem
	' Tracks a single backupset item (file or folder).
	
    Private mKey As String
    Private mRcdID As Long
	Private mFilePath As String
	Private mFileName As String
    Private mFileExt As String
	''' <summary>
	''' BUItemLoad passes 1 for a file and 2 for a folder. Other values are stored unchanged.
	''' </summary>
	Private mType As Integer 'Specifies Type of Specification - file,folder
	Private mStatus As Integer 'Specifies status of file/folder for a particular Set. Selected Marked as include or exclude .vbDefault
    Private mPermanent As Boolean
	Private mDBStatus As Integer 'Status of file/folder in DB. Specifies whether to insert/update/no change for this item In DB
	
	Public Property RcdID() As Long
		Get
			RcdID = mRcdID
		End Get
		Set(ByVal Value As Long)
			mRcdID = Value
		End Set
	End Property
	
	''' <summary>
	''' Key is the full path the owning set used when adding this item, so changing it here does not
	''' re-key that set.
	''' </summary>
	Public Property Key() As String
		Get
			Key = mKey
		End Get
		Set(ByVal Value As String)
			mKey = Value
		End Set
	End Property
	
	Public Property FilePath() As String
		Get
			FilePath = mFilePath
		End Get
		Set(ByVal Value As String)
			mFilePath = Value
		End Set
	End Property
	
	Public Property FileName() As String
		Get
			FileName = mFileName
		End Get
		Set(ByVal Value As String)
			mFileName = Value
		End Set
	End Property
	
	Public Property FileExt() As String
		Get
			FileExt = mFileExt
		End Get
		Set(ByVal Value As String)
			mFileExt = Value
		End Set
	End Property
	
	Public Property BackupType() As Integer
		Get
			BackupType = mType
		End Get
		Set(ByVal Value As Integer)
			mType = Value
		End Set
	End Property
	
	Public Property Status() As Integer
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Integer)
			mStatus = Value
		End Set
	End Property
	
	Public Property Permanent() As Boolean
		Get
			Permanent = mPermanent
		End Get
		Set(ByVal Value As Boolean)
			mPermanent = Value
		End Set
	End Property
	
	Public Property DBStatus() As Integer
		Get
			DBStatus = mDBStatus
		End Get
		Set(ByVal Value As Integer)
			mDBStatus = Value
		End Set
	End Property
	
	Public Property MultipleExtensions() As Boolean
		Get
			' True when FileExt lists several extensions separated by ";", e.g. "jpg;png". An
			' empty or unset FileExt gives False.
			MultipleExtensions = (InStr(mFileExt, ";") > 0)
		End Get
		Set(ByVal Value As Boolean)
			
		End Set
	End Property
End Class
