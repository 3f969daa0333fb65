Imports System.Data.SqlTypes
Imports Pelravia.Utilities.DataAnnotations
Imports Pelravia.Utilities.Collections
Imports Pelravia.Utilities.Data
Imports AdDataAccessComponent

Namespace Model
''' <summary>
'''Class Entity.
''' </summary>
''' <remarks>
''' 
''' Class Entity should map with table in database.
''' 
''' Class Entity is responsible for 
''' 
''' * represents single row in database table. 
''' * it should have reference of acclosingtemplateid|transactiontype|accounttype|categorydescription|mappedacheadid|procedurename|issysentry|createdby|createdon|lastmodifyby|lastmodifiedon
''' </remarks>
Public Class x_AcClosingTemplate
    Inherits AdEntity
#Region "Default constructor"
    ''' <summary>
    ''' A default constructor
    '''</summary>
    Public Sub New()
    End Sub

#End Region
#Region "One to one constructor"
    ''' <summary>
    ''' A consturctor to represent one row of the database table x_AcClosingTemplate
    '''</summary>
    '''<param name="acclosingtemplateid">acclosingtemplateid of x_AcClosingTemplate </param>
    '''<param name="transactiontype">transactiontype of x_AcClosingTemplate </param>
    '''<param name="accounttype">accounttype of x_AcClosingTemplate </param>
    '''<param name="categorydescription">categorydescription of x_AcClosingTemplate </param>
    '''<param name="mappedacheadid">mappedacheadid of x_AcClosingTemplate </param>
    '''<param name="procedurename">procedurename of x_AcClosingTemplate </param>
    '''<param name="issysentry">issysentry of x_AcClosingTemplate </param>
    '''<param name="createdby">createdby of x_AcClosingTemplate </param>
    '''<param name="createdon">createdon of x_AcClosingTemplate </param>
    '''<param name="lastmodifyby">lastmodifyby of x_AcClosingTemplate </param>
    '''<param name="lastmodifiedon">lastmodifiedon of x_AcClosingTemplate </param>
    Public Sub New(ByVal acclosingtemplateid As Nullable(Of System.Int32), ByVal transactiontype As Nullable(Of System.Int32), ByVal accounttype As Nullable(Of System.Int32), ByVal categorydescription As String, ByVal mappedacheadid As Nullable(Of System.Int32), ByVal procedurename As String, ByVal issysentry As Nullable(Of System.Boolean), ByVal createdby As Nullable(Of System.Int32), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifyby As Nullable(Of System.Int32), ByVal lastmodifiedon As Nullable(Of System.DateTime))
        ' Each argument is copied as given. The arguments transactiontype, accounttype and
        ' mappedacheadid are all Nullable(Of Int32) and sit side by side, so a swapped pair
        ' compiles without complaint.
        Me._AcClosingTemplateId = acclosingtemplateid
        Me._TransactionType = transactiontype
        Me._AccountType = accounttype
        ' The arguments categorydescription and procedurename are both String, so the same swap
        ' risk applies to them. Nothing and an empty string are stored as they are.
        Me._CategoryDescription = categorydescription
        Me._MappedAcHeadId = mappedacheadid
        Me._ProcedureName = procedurename
        Me._IsSysEntry = issysentry
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        ' The parameter is lastmodifyby, not lastmodifiedby, and it matches the property
        ' LastModifyBy. Code that looks fields up by name must use that spelling.
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region
#Region "Public Properties"
    ''' <summary>
    ''' Get or Set AcClosingTemplateId.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: False
    ''' </remarks>  
    Public Overridable Property AcClosingTemplateId() As Nullable(Of System.Int32)
        Get

            ' This is Nothing until it is assigned, although the column is declared not null.
            Return _AcClosingTemplateId

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _AcClosingTemplateId = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set TransactionType.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property TransactionType() As Nullable(Of System.Int32)
        Get

            Return _TransactionType

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _TransactionType = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set AccountType.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property AccountType() As Nullable(Of System.Int32)
        Get

            Return _AccountType

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _AccountType = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CategoryDescription.
    ''' </summary>
    ''' <value>Type : <see cref="System.String"></see></value>
    ''' <remarks>
    ''' DbType : String
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property CategoryDescription() As String
        Get

            Return _CategoryDescription

        End Get
        Set(ByVal value As String)

            ' No trimming or length check happens here. Any length limit of the column is left to
            ' the database.
            _CategoryDescription = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set MappedAcHeadId.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property MappedAcHeadId() As Nullable(Of System.Int32)
        Get

            Return _MappedAcHeadId

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _MappedAcHeadId = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set ProcedureName.
    ''' </summary>
    ''' <value>Type : <see cref="System.String"></see></value>
    ''' <remarks>
    ''' DbType : String
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property ProcedureName() As String
        Get

            Return _ProcedureName

        End Get
        Set(ByVal value As String)

            ' This is stored as a plain string. This class does not check that it names an
            ' existing procedure.
            _ProcedureName = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set IsSysEntry.
    ''' </summary>
    ''' <value>Type : <see cref="System.Boolean"></see></value>
    ''' <remarks>
    ''' DbType : Boolean
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property IsSysEntry() As Nullable(Of System.Boolean)
        Get

            ' This has three states: True, False and Nothing. In a Visual Basic If test Nothing
            ' counts as False, so a row with no value acts like a non-system entry unless HasValue
            ' is checked.
            Return _IsSysEntry

        End Get
        Set(ByVal value As Nullable(Of System.Boolean))

            _IsSysEntry = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CreatedBy.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property CreatedBy() As Nullable(Of System.Int32)
        Get

            Return _CreatedBy

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _CreatedBy = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set CreatedOn.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get

            Return _CreatedOn

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            _CreatedOn = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set LastModifyBy.
    ''' </summary>
    ''' <value>Type : <see cref="System.Int32"></see></value>
    ''' <remarks>
    ''' DbType : Int32
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property LastModifyBy() As Nullable(Of System.Int32)
        Get

            Return _LastModifyBy

        End Get
        Set(ByVal value As Nullable(Of System.Int32))

            _LastModifyBy = value

        End Set
    End Property
    ''' <summary>
    ''' Get or Set LastModifiedOn.
    ''' </summary>
    ''' <value>Type : <see cref="System.DateTime"></see></value>
    ''' <remarks>
    ''' DbType : DateTime
    ''' Allow NULL: True
    ''' </remarks>  
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get

            Return _LastModifiedOn

        End Get
        Set(ByVal value As Nullable(Of System.DateTime))

            _LastModifiedOn = value

        End Set
    End Property
#End Region
#Region "Columns private viriabels"
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _AcClosingTemplateId As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _TransactionType As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _AccountType As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CategoryDescription As String
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _MappedAcHeadId As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _ProcedureName As String
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _IsSysEntry As Nullable(Of System.Boolean)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CreatedBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _CreatedOn As Nullable(Of System.DateTime)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _LastModifyBy As Nullable(Of System.Int32)
    ''' <summary>
    ''' Variable hold the column information
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of System.DateTime)
#End Region
End Class
End Namespace
