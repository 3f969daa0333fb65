' Holds one court row as seven fields behind overridable properties, with no logic or checks of
' its own. Each field is a Nullable or a String, so any value can be Nothing. The data class uses
' this to tell unset values from set ones: Insert writes NULL for them and Update leaves them out.
' Property names double as column names, because the data class reads, writes and reflects over
' them by name.
#Region " Imports "
Imports System
Imports AdOnline.UiMetadata
#End Region

Namespace Model

	Public Class b_Court
		Inherits AdEntity


#Region " Private Members "

		''' <summary>
		''' Renaming any of these properties also breaks the by-name column mapping in the data
		''' class.
		''' </summary>
		Private _CourtId As  Nullable(Of Integer)
		Private _CourtName As  String
		Private _AddressId As  Nullable(Of Integer)
		Private _CreatedBy As  Nullable(Of Integer)
		Private _CreatedOn As  Nullable(Of DateTime)
		Private _LastModifiedBy As  Nullable(Of Integer)
		Private _LastModifiedOn As  Nullable(Of DateTime)

#End Region

#Region " Constructors "

		Public Sub New()
		End Sub

        ''' <summary>
        ''' Arguments are stored as given, in the same order as the table's columns, with no checks;
        ''' Nothing is kept as Nothing.
        ''' </summary>
        Public Sub New(ByVal courtid As Nullable(Of Int32), ByVal courtname As String, ByVal addressid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

			Me._CourtId = courtid
			Me._CourtName = courtname
			Me._AddressId = addressid
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

#End Region

#Region " Public Properties "

'''<summary>
'''Primary Key
'''</summary>
		Public overridable Property CourtId() As Nullable(Of Integer)
			Get
				Return Me._CourtId
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_CourtId = value
			End Set
		End Property

'''<summary>
'''Property representing Court Name.
'''</summary>
		Public overridable Property CourtName() As String
			Get
				Return Me._CourtName
			End Get
			Set (ByVal value AS String)
				_CourtName = value
			End Set
		End Property

		Public overridable Property AddressId() As Nullable(Of Integer)
			Get
				Return Me._AddressId
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_AddressId = value
			End Set
		End Property

'''<summary>
'''Property representing the user who created the object.
'''</summary>
		Public overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

'''<summary>
'''Property representing the date the object was created.
'''</summary>
		Public overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set (ByVal value AS Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

'''<summary>
'''Property representing the user who last modified the object.
'''</summary>
		Public overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

'''<summary>
'''Property representing the Date on which the object was last modified/Updated.
'''</summary>
		Public overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set (ByVal value AS Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class

End Namespace
