Imports Microsoft.VisualBasic
Imports System

Namespace Model
''' <summary>
''' Entity for one b_MemberType row; every value property is Nullable or String, so Nothing can mark
''' a value as absent. The data access layer relies on that: Insert stores Nothing as NULL, while
''' Update skips Nothing properties and leaves those columns unchanged.
''' </summary>
Public Class b_MemberType
		Inherits AdEntity
		'Initializes a new instance of the b_MemberType class.
#Region "Default Constructor"
		Public Sub New()
		End Sub
#End Region	'End of Default Constructor

#Region "Constructors"
		''' <summary>
		''' Sets all six fields in table column order; any argument may be Nothing.
		''' </summary>
		Public Sub New(ByVal memberid As [Nullable](Of Int32),ByVal membername As String,ByVal createdby As [Nullable](Of Int32),ByVal createdon As [Nullable](Of DateTime),ByVal lastmodifyby As [Nullable](Of Int32),ByVal lastmodifiedon As [Nullable](Of DateTime))
			Me._memberId = memberid
			Me._memberName = membername
			Me._createdBy = createdby
			Me._createdOn = createdon
			Me._lastModifyBy = lastmodifyby
			Me._lastModifiedOn = lastmodifiedon
		End Sub
#End Region	'End of Constructors

#Region "Public Properties"
		''' <summary>
		''' Filled from the database by the retrieve methods. Insert never writes it and instead
		''' returns the generated value through its ByRef MemberId, so callers copy it back if the
		''' entity needs it.
		''' </summary>
		Private _memberId As [Nullable](Of Int32)
		Public Overridable Property MemberId() As [Nullable](Of Int32)
			Get
				Return Me._memberId
			End Get
			Set(ByVal value As [Nullable](Of Int32))
				Me._memberId = value
			End Set
		End Property

		''' <summary>
		''' MemberName has no clearing sentinel in Update: Nothing leaves it unchanged, and any
		''' string, empty included, is written as-is.
		''' </summary>
		Private _memberName As [String]
		Public Overridable Property MemberName() As [String]
			Get
				Return Me._memberName
			End Get
			Set(ByVal value As [String])
				Me._memberName = value
			End Set
		End Property

		Private _createdBy As [Nullable](Of Int32)
		Public Overridable Property CreatedBy() As [Nullable](Of Int32)
			Get
				Return Me._createdBy
			End Get
			Set(ByVal value As [Nullable](Of Int32))
				Me._createdBy = value
			End Set
		End Property

		Private _createdOn As [Nullable](Of DateTime)
		Public Overridable Property CreatedOn() As [Nullable](Of DateTime)
			Get
				Return Me._createdOn
			End Get
			Set(ByVal value As [Nullable](Of DateTime))
				Me._createdOn = value
			End Set
		End Property

		Private _lastModifyBy As [Nullable](Of Int32)
		Public Overridable Property LastModifyBy() As [Nullable](Of Int32)
			Get
				Return Me._lastModifyBy
			End Get
			Set(ByVal value As [Nullable](Of Int32))
				Me._lastModifyBy = value
			End Set
		End Property

		Private _lastModifiedOn As [Nullable](Of DateTime)
		Public Overridable Property LastModifiedOn() As [Nullable](Of DateTime)
			Get
				Return Me._lastModifiedOn
			End Get
			Set(ByVal value As [Nullable](Of DateTime))
				Me._lastModifiedOn = value
			End Set
		End Property

#End Region	'End of Public Properties

	End Class

End Namespace
