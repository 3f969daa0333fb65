Imports System

Namespace Model
Public Class st_ReportDesign
	#Region "Model Code"
	''' <summary>
	''' Every numeric and date field is Nullable, so an instance built by the default constructor
	''' holds Nothing in each of them rather than zero or DateTime.MinValue; readers must check
	''' HasValue before using Value.
	''' </summary>
	Private _ReportId As System.Nullable(Of Integer)
	Private _ParentReportId As System.Nullable(Of Integer)
	''' <summary>
	''' String fields start as Nothing and are never trimmed or checked, so Nothing and an empty
	''' string stay distinct.
	''' </summary>
	Private _ReportItemCode As String
	Private _ReportItemName As String
	Private _SequenceNo As System.Nullable(Of Integer)
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of DateTime)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of DateTime)

	''' <summary>
	''' Default constructor
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Constructor
	''' </summary>
	Public Sub New(reportid As System.Nullable(Of Integer), parentreportid As System.Nullable(Of Integer), reportitemcode As String, reportitemname As String, sequenceno As System.Nullable(Of Integer), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime))
		' Arguments are stored exactly as given, with no validation; passing Nothing leaves that
		' field unset, just as the default constructor would.
		_ReportId = reportid
		_ParentReportId = parentreportid
		_ReportItemCode = reportitemcode
		_ReportItemName = reportitemname
		_SequenceNo = sequenceno
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

	''' <summary>
	''' Every property is Overridable, so a subclass can replace the getter or setter; in this class
	''' each accessor only reads or writes its backing field.
	''' </summary>
	Public Overridable Property ReportId() As System.Nullable(Of Integer)
		Get
			Return _ReportId
		End Get
		Set(value As System.Nullable(Of Integer))
			_ReportId = value
		End Set
	End Property

	''' <summary>
	''' No relation to ReportId is checked, so this may equal ReportId, point anywhere, or be
	''' Nothing.
	''' </summary>
	Public Overridable Property ParentReportId() As System.Nullable(Of Integer)
		Get
			Return _ParentReportId
		End Get
		Set(value As System.Nullable(Of Integer))
			_ParentReportId = value
		End Set
	End Property

	Public Overridable Property ReportItemCode() As String
		Get
			Return _ReportItemCode
		End Get
		Set(value As String)
			_ReportItemCode = value
		End Set
	End Property

	Public Overridable Property ReportItemName() As String
		Get
			Return _ReportItemName
		End Get
		Set(value As String)
			_ReportItemName = value
		End Set
	End Property

	''' <summary>
	''' Uniqueness and order are not enforced here; duplicates, negatives and Nothing are all stored
	''' as given.
	''' </summary>
	Public Overridable Property SequenceNo() As System.Nullable(Of Integer)
		Get
			Return _SequenceNo
		End Get
		Set(value As System.Nullable(Of Integer))
			_SequenceNo = value
		End Set
	End Property

	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(value As System.Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' DateTime values are kept as passed, with no conversion of their Kind, so local and UTC times
	''' are not normalised by this class.
	''' </summary>
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property

	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(value As System.Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Neither LastModifiedOn nor LastModifiedBy changes when other properties are set; callers
	''' must update them explicitly.
	''' </summary>
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property


	#End Region
End Class
End Namespace
