#Region "NameSpace"
Imports System

#End Region

Namespace Model
#Region "g_AccountHeadStatusHistory"

	''' <summary>
	''' An entity class for the "g_AccountHeadStatusHistory" table.
	''' </summary>
	Public Class g_AccountHeadStatusHistory

#Region "Constructors"

		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New( _
			ByVal accountheadstatushistoryid As Nullable(Of Int32), _
			ByVal accountheadid As Nullable(Of Int32), _
			ByVal isactive As Nullable(Of Boolean), _
			ByVal statuschangedate As Nullable(Of DateTime) _
		)
			' Each argument is stored as given with no checks, so passing Nothing leaves that
			' value unset, the same state the parameterless constructor leaves all four in.
			_AccountHeadStatusHistoryId = accountheadstatushistoryid
			_AccountHeadId = accountheadid
			_IsActive = isactive
			_StatusChangeDate = statuschangedate
		End Sub

#End Region

		''' <summary>
		''' Every field is Nullable, so Nothing means a value was not supplied rather than zero,
		''' False or a default date.
		''' </summary>
		Private _AccountHeadStatusHistoryId As Nullable(Of Int32)
		Private _AccountHeadId As Nullable(Of Int32)
		''' <summary>
		''' Holds three states: True, False, or Nothing when unknown.
		''' </summary>
		Private _IsActive As Nullable(Of Boolean)
		Private _StatusChangeDate As Nullable(Of DateTime)

#Region " Public Properties "

		''' <summary>
		''' AccountHeadStatusHistoryId
		''' </summary>
		Public Overridable Property AccountHeadStatusHistoryId() As Nullable(Of Int32)
			Get
				' Returns the backing field directly; the property is Overridable, so a subclass
				' may change what callers get.
				Return _AccountHeadStatusHistoryId
			End Get
			Set(value As Nullable(Of Int32))
				' Any value is accepted here, including Nothing, without validation.
				_AccountHeadStatusHistoryId = value
			End Set
		End Property

		''' <summary>
		''' AccountHeadId
		''' </summary>
		Public Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Return _AccountHeadId
			End Get
			Set(value As Nullable(Of Int32))
				' No check ties this id to an existing account head; whatever is assigned is kept.
				_AccountHeadId = value
			End Set
		End Property

		''' <summary>
		''' IsActive
		''' </summary>
		Public Overridable Property IsActive() As Nullable(Of Boolean)
			Get
				Return _IsActive
			End Get
			Set(value As Nullable(Of Boolean))
				' Nothing here is distinct from False, so callers must test HasValue before
				' reading Value.
				_IsActive = value
			End Set
		End Property

		''' <summary>
		''' StatusChangeDate
		''' </summary>
		Public Overridable Property StatusChangeDate() As Nullable(Of DateTime)
			Get
				Return _StatusChangeDate
			End Get
			Set(value As Nullable(Of DateTime))
				' Stored as given, with no ordering check or time-zone adjustment.
				_StatusChangeDate = value
			End Set
		End Property

#End Region


	End Class

#End Region

End Namespace
