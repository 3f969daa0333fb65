' Holds one row of loan detail data as a plain record with no logic of its own. Callers either
' build it empty with the parameterless constructor and then set properties, or pass all eleven
' values to the full constructor in one call. Each property reads and writes its own private field
' directly, so a value set through either path is returned unchanged.
Imports System

Namespace Model

	''' <summary>
	''' This object represents the properties and methods of a x_EDLLoanDetailRow.
	''' </summary>
	Public Class x_EDLLoanDetailRow
		Inherits AdEntity
	
		#Region " Member Variables "
	
		''' <summary>
		''' Every value field is Nullable, so an unset value reads back as Nothing rather than 0 or
		''' the minimum date, and the parameterless constructor leaves all of them Nothing.
		''' </summary>
		Private _EDLLoanDetailRowId As Nullable(Of Integer)
		Private _Code As String
		Private _Description As String
		Private _SequenceNo As Nullable(Of Integer)
		''' <summary>
		''' These three flags are stored as nullable Integer, not Boolean, and no range is checked,
		''' so any integer such as 2 or -1 is kept as given.
		''' </summary>
		Private _IsEnabled As Nullable(Of Integer)
		Private _IsReadOnly As Nullable(Of Integer)
		Private _IsBold As Nullable(Of Integer)
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
	
		#End Region '" Member Variables "
	
		#Region " Constructors "
	
		''' <summary>
		''' Constructor for x_EDLLoanDetailRow
		''' </summary>
		Public Sub New()
			' Nothing for now.
		End Sub 'New
		
		''' <summary>
		''' Copies each argument into its field in parameter order, with no validation, so a Nothing
		''' or empty Code is stored as is; swapping two same-typed arguments, such as createdby and
		''' lastmodifiedby, would compile but store them in the wrong fields.
		''' </summary>
		Public Sub New(ByVal edlloandetailrowid As Nullable(Of Integer), ByVal code As String, ByVal description As String, ByVal sequenceno As Nullable(Of Integer), ByVal isenabled As Nullable(Of Integer), ByVal isreadonly As Nullable(Of Integer), ByVal isbold As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._EDLLoanDetailRowId = edlloandetailrowid
			Me._Code = code
			Me._Description = description
			Me._SequenceNo = sequenceno
			Me._IsEnabled = isenabled
			Me._IsReadOnly = isreadonly
			Me._IsBold = isbold
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		#End Region  ' Constructors
	
		#Region " Public Properties "
		''' <summary>
		''' Every property is Overridable with a pass-through getter and setter, so any checking or
		''' change tracking has to come from a subclass override.
		''' </summary>
		Overridable Public Property EDLLoanDetailRowId() As Nullable(Of Integer)
			Get
				Return _EDLLoanDetailRowId
			End Get
			Set 
				_EDLLoanDetailRowId = Value
			End Set
		End Property
	
		Overridable Public Property Code() As String
			Get
				Return _Code
			End Get
			Set 
				_Code = Value
			End Set
		End Property
	
		Overridable Public Property Description() As String
			Get
				Return _Description
			End Get
			Set 
				_Description = Value
			End Set
		End Property
	
		''' <summary>
		''' Nothing here keeps SequenceNo unique or ordered between rows.
		''' </summary>
		Overridable Public Property SequenceNo() As Nullable(Of Integer)
			Get
				Return _SequenceNo
			End Get
			Set 
				_SequenceNo = Value
			End Set
		End Property
	
		Overridable Public Property IsEnabled() As Nullable(Of Integer)
			Get
				Return _IsEnabled
			End Get
			Set 
				_IsEnabled = Value
			End Set
		End Property
	
		Overridable Public Property IsReadOnly() As Nullable(Of Integer)
			Get
				Return _IsReadOnly
			End Get
			Set 
				_IsReadOnly = Value
			End Set
		End Property
	
		Overridable Public Property IsBold() As Nullable(Of Integer)
			Get
				Return _IsBold
			End Get
			Set 
				_IsBold = Value
			End Set
		End Property
	
		Overridable Public Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set 
				_CreatedBy = Value
			End Set
		End Property
	
		Overridable Public Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set 
				_CreatedOn = Value
			End Set
		End Property
	
		Overridable Public Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set 
				_LastModifiedBy = Value
			End Set
		End Property
	
		Overridable Public Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set 
				_LastModifiedOn = Value
			End Set
		End Property
	
		#End Region 'Public Properties
		
	End Class
End Namespace
