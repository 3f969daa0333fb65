Namespace Model
''' <summary>
''' Holds one mapping row, with every field nullable so that Nothing can mean "no value". The data
''' access class reads Nothing as NULL on insert and as "leave unchanged" on update.
''' </summary>
Public Class rp_ReportItemGroupsMapping
	Private _ReportItemsGroupId As Nullable(Of Int32)
	Private _ReportId As Nullable(Of Int32)
	Private _GroupId As Nullable(Of Int32)
	Private _CreatedBy As Nullable(Of Int32)
	Private _CreatedOn As Nullable(Of Date)
	Private _LastModifiedBy As Nullable(Of Int32)
	Private _LastModifiedOn As Nullable(Of Date)

	Sub New()
	End Sub
  
	''' <summary>
	''' Copies each argument into its field without checks, so Nothing arguments leave those fields
	''' without a value.
	''' </summary>
	Sub New(ByVal reportitemsgroupid As Nullable(Of Int32), ByVal reportid As Nullable(Of Int32), ByVal groupid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of Date))
		_ReportItemsGroupId = reportitemsgroupid
		_ReportId = reportid
		_GroupId = groupid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub
  
  
	''' <summary>
	''' Filled from the database on retrieval. Insert never sends it, while Update and Delete use it
	''' in their default where clause.
	''' </summary>
	Public Overridable Property ReportItemsGroupId() As Nullable(Of Int32)  
		Get
			Return _ReportItemsGroupId
		End Get
		Set(ByVal value As Nullable(Of Int32))  
			_ReportItemsGroupId = value	
		End Set
	End Property

	Public Overridable Property ReportId() As Nullable(Of Int32)  
		Get
			Return _ReportId
		End Get
		Set(ByVal value As Nullable(Of Int32))  
			_ReportId = value	
		End Set
	End Property

	Public Overridable Property GroupId() As Nullable(Of Int32)  
		Get
			Return _GroupId
		End Get
		Set(ByVal value As Nullable(Of Int32))  
			_GroupId = value	
		End Set
	End Property

	Public Overridable Property CreatedBy() As Nullable(Of Int32)  
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))  
			_CreatedBy = value	
		End Set
	End Property

	Public Overridable Property CreatedOn() As Nullable(Of Date)  
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of Date))  
			_CreatedOn = value	
		End Set
	End Property

	Public Overridable Property LastModifiedBy() As Nullable(Of Int32)  
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))  
			_LastModifiedBy = value	
		End Set
	End Property

	Public Overridable Property LastModifiedOn() As Nullable(Of Date)  
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of Date))  
			_LastModifiedOn = value	
		End Set
	End Property

End Class
End Namespace
