Imports System
namespace Model
''' <summary>
''' Holds one row of x_DemandDraftAccountHead. Every property is nullable so that "no value" can be
''' told apart from a stored value. Update relies on this to leave columns alone, and BuildList to
''' mirror NULL columns.
''' </summary>
Public Class x_DemandDraftAccountHead

	''' <summary>
	''' Leaves every property as Nothing. BuildList and ToListOfObjects start from this and set only
	''' the columns they find non-null.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments follow the table's column order, with the key first.
	''' </summary>
	Public Sub New(ByVal demanddraftaccountheadid As Integer?, ByVal accountheadid As Integer?, ByVal dovalidate As Boolean?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
		Me._DemandDraftAccountHeadId = demanddraftaccountheadid
		Me._AccountHeadId = accountheadid
		Me._DoValidate = dovalidate
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

	''' <summary>
	''' The key assigned by the database. Insert does not set it on the model and instead returns
	''' the new value through its ByRef argument. Update and Delete without criteria use it to find
	''' the row.
	''' </summary>
	Private _DemandDraftAccountHeadId As Integer?
	Public Overridable Property DemandDraftAccountHeadId() As Integer?
                Get
                    Return Me._DemandDraftAccountHeadId
                End Get
                Set(ByVal value As Integer?)
                    Me._DemandDraftAccountHeadId = value
                End Set
        End Property

        ''' <summary>
        ''' Passed to the database as an Int32 parameter. In Update, Integer.MinValue here clears
        ''' the column.
        ''' </summary>
        Private _AccountHeadId As Integer?
	Public Overridable Property AccountHeadId() As Integer?
                Get
                    Return Me._AccountHeadId
                End Get
                Set(ByVal value As Integer?)
                    Me._AccountHeadId = value
                End Set
        End Property

        ''' <summary>
        ''' A nullable Boolean. Update has no marker value to clear it.
        ''' </summary>
        Private _DoValidate As Boolean?
	Public Overridable Property DoValidate() As Boolean?
                Get
                    Return Me._DoValidate
                End Get
                Set(ByVal value As Boolean?)
                    Me._DoValidate = value
                End Set
        End Property

        Private _CreatedBy As Integer?
	Public Overridable Property CreatedBy() As Integer?
                Get
                    Return Me._CreatedBy
                End Get
                Set(ByVal value As Integer?)
                    Me._CreatedBy = value
                End Set
        End Property

        ''' <summary>
        ''' A DateTime.MinValue here is saved as NULL by both Insert and Update.
        ''' </summary>
        Private _CreatedOn As DateTime?
	Public Overridable Property CreatedOn() As DateTime?
                Get
                    Return Me._CreatedOn
                End Get
                Set(ByVal value As DateTime?)
                    Me._CreatedOn = value
                End Set
        End Property

        Private _LastModifiedBy As Integer?
	Public Overridable Property LastModifiedBy() As Integer?
                Get
                    Return Me._LastModifiedBy
                End Get
                Set(ByVal value As Integer?)
                    Me._LastModifiedBy = value
                End Set
        End Property

        Private _LastModifiedOn As DateTime?
	Public Overridable Property LastModifiedOn() As DateTime?
                Get
                    Return Me._LastModifiedOn
                End Get
                Set(ByVal value As DateTime?)
                    Me._LastModifiedOn = value
                End Set
        End Property

End Class
End namespace
