Option Strict On
Imports System
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace Model
    ''' <summary>
    ''' Holds one mapping row as seven nullable fields, one per table column. Nothing stands for a
    ''' database NULL when read, while the data access Update treats Nothing as leaving that column
    ''' unchanged.
    ''' </summary>
    Public Class al_UserAlertMappings
        ''' <summary>
        ''' UserAlertMappingId is the key used by the key-based Update and Delete; Insert never
        ''' writes it, and the database assigns it instead.
        ''' </summary>
        Private _UserAlertMappingId As Nullable(Of Int32)
        Private _AlertId As Nullable(Of Int32)
        ''' <summary>
        ''' UserId is Decimal, unlike the Int32 id fields, and the data access class binds and reads
        ''' it as Decimal.
        ''' </summary>
        Private _UserId As Nullable(Of Decimal)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifyBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of Date)

		Public Sub New()
		End Sub

        ''' <summary>
        ''' Arguments come in table column order and are stored as given, without checks.
        ''' </summary>
        Public Sub New(ByVal useralertmappingid As Nullable(Of Int32), ByVal alertid As Nullable(Of Int32), ByVal userid As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of Date))
			_UserAlertMappingId = useralertmappingid
			_AlertId = alertid
			_UserId = userid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub
		
		''' <summary>
		''' Each property reads and writes its field directly. The reflection-based conversions in
		''' the data access class use these property names as column names.
		''' </summary>
		Public Overridable Property UserAlertMappingId As Nullable(Of Int32)
			Get
				Return _UserAlertMappingId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_UserAlertMappingId = value
			End Set
		End Property		
		
		Public Overridable Property AlertId As Nullable(Of Int32)
			Get
				Return _AlertId
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_AlertId = value
			End Set
		End Property		
		
		Public Overridable Property UserId As Nullable(Of Decimal)
			Get
				Return _UserId
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_UserId = value
			End Set
		End Property		
		
		Public Overridable Property CreatedBy As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property		
		
		Public Overridable Property CreatedOn As Nullable(Of Date)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of Date))
				_CreatedOn = value
			End Set
		End Property		
		
		Public Overridable Property LastModifyBy As Nullable(Of Int32)
			Get
				Return _LastModifyBy
			End Get
			Set(ByVal value As Nullable(Of Int32))
				_LastModifyBy = value
			End Set
		End Property		
		
		Public Overridable Property LastModifiedOn As Nullable(Of Date)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of Date))
				_LastModifiedOn = value
			End Set
		End Property		
	End Class

End Namespace
