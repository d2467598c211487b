Option Strict Off
Option Explicit On
''' <summary>
''' Plain holder for an extension, its key and a filename. Values are stored as given, with no
''' checks.
''' </summary>
Public Class cExt
		Private mExt As String
		Private mKey As String
        Private mFilename As String
		
		Public Property Key() As String
			Get
				Key = mKey
			End Get
			Set(ByVal Value As String)
				mKey = Value
			End Set
		End Property

		Public Property Ext() As String
			Get
				Ext = mExt
			End Get
			Set(ByVal Value As String)
				mExt = Value
			End Set
		End Property

        Public Property Filename() As String
            Get
                Filename = mFilename
            End Get
            Set(ByVal Value As String)
                mFilename = Value
            End Set
        End Property
End Class
