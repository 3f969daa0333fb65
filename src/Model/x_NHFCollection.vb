' Holds one row of the x_NHFCollection table as a mutable object: fourteen private fields, each
' exposed through an Overridable property whose getter and setter read and write it directly, with
' no validation or conversion. A caller either builds an empty instance with the parameterless
' constructor and sets properties one by one, or passes all fourteen values in order to the full
' constructor. Every field except the batch number is a Nullable value type, so a missing column
' value stays Nothing rather than becoming zero or the minimum date. With Option Strict Off,
' narrowing assignments such as a Long into these Integer? properties compile and convert at run
' time.
Option Strict Off
Option Explicit On 
Imports System
Imports Pelravia.Bank.DataAccessComponent
Namespace Model
'''<summary>
'''Modeled table 'x_NHFCollection' 
'''</summary>
Public Class x_NHFCollection
    Inherits AdEntity

    ''' <summary>
    ''' Each Nullable field starts as Nothing, so callers should check HasValue before reading
    ''' Value, which throws InvalidOperationException when there is no value.
    ''' </summary>
    Private _NHFCollectionId As System.Nullable(Of Integer)
    Private _ClientId As System.Nullable(Of Integer)
    ''' <summary>
    ''' As a String, this field has no HasValue flag: it defaults to Nothing, and an empty string is
    ''' kept as a separate value from Nothing.
    ''' </summary>
    Private _BatchNumber As String
    Private _SheetDate As System.Nullable(Of Date)
    ''' <summary>
    ''' Decimal keeps base-ten amounts exact, so 0.1 plus 0.2 is stored as exactly 0.3, which Double
    ''' would not give.
    ''' </summary>
    Private _SheetAmount As System.Nullable(Of Decimal)
    Private _NoOfMonths As System.Nullable(Of Integer)
    Private _ValueDate As System.Nullable(Of Date)
    Private _Source As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of Date)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of Date)
    Private _PassedBy As System.Nullable(Of Integer)
    Private _NHFCollectionDataFileId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Only the base AdEntity constructor runs, so every field here stays Nothing until its
    ''' property is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Arguments are copied in the same order as the field list, so callers must match it exactly;
    ''' the compiler cannot catch two swapped Integer? arguments such as clientid and noofmonths.
    ''' Visual Basic inserts an implicit call to the base parameterless constructor before these
    ''' assignments.
    ''' </summary>
    Public Sub New(ByVal nhfcollectionid As System.Nullable(Of Integer), ByVal clientid As System.Nullable(Of Integer), ByVal batchnumber As String, ByVal sheetdate As System.Nullable(Of Date), ByVal sheetamount As System.Nullable(Of Decimal), ByVal noofmonths As System.Nullable(Of Integer), ByVal valuedate As System.Nullable(Of Date), ByVal source As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal passedby As System.Nullable(Of Integer), ByVal nhfcollectiondatafileid As System.Nullable(Of Integer))
        _NHFCollectionId = nhfcollectionid
        _ClientId = clientid
        _BatchNumber = batchnumber
        _SheetDate = sheetdate
        _SheetAmount = sheetamount
        _NoOfMonths = noofmonths
        _ValueDate = valuedate
        _Source = source
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _NHFCollectionDataFileId = nhfcollectiondatafileid
    End Sub


    ''' <summary>
    ''' Overridable lets a derived class intercept reads and writes. The base version passes the
    ''' value straight through, so assigning Nothing clears the stored value.
    ''' </summary>
    Public Overridable Property NHFCollectionId() As System.Nullable(Of Integer)
        Get
            Return _NHFCollectionId
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _NHFCollectionId = Value
        End Set

    End Property


    Public Overridable Property ClientId() As System.Nullable(Of Integer)
        Get
            Return _ClientId
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _ClientId = Value
        End Set

    End Property


    Public Overridable Property BatchNumber() As String
        Get
            Return _BatchNumber
        End Get

        Set(ByVal Value As String)
            _BatchNumber = Value
        End Set

    End Property


    ''' <summary>
    ''' SheetDate and ValueDate are stored as given, with no check on their relative order or on any
    ''' time-of-day part.
    ''' </summary>
    Public Overridable Property SheetDate() As System.Nullable(Of Date)
        Get
            Return _SheetDate
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _SheetDate = Value
        End Set

    End Property


    Public Overridable Property SheetAmount() As System.Nullable(Of Decimal)
        Get
            Return _SheetAmount
        End Get

        Set(ByVal Value As System.Nullable(Of Decimal))
            _SheetAmount = Value
        End Set

    End Property


    Public Overridable Property NoOfMonths() As System.Nullable(Of Integer)
        Get
            Return _NoOfMonths
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _NoOfMonths = Value
        End Set

    End Property


    Public Overridable Property ValueDate() As System.Nullable(Of Date)
        Get
            Return _ValueDate
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _ValueDate = Value
        End Set

    End Property


    Public Overridable Property Source() As System.Nullable(Of Integer)
        Get
            Return _Source
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _Source = Value
        End Set

    End Property


    ''' <summary>
    ''' Nothing in this class stamps the created and modified values, so whoever saves the entity
    ''' must fill them in.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set

    End Property


    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _CreatedOn = Value
        End Set

    End Property


    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set

    End Property


    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _LastModifiedOn = Value
        End Set

    End Property


    Public Overridable Property PassedBy() As System.Nullable(Of Integer)
        Get
            Return _PassedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _PassedBy = Value
        End Set

    End Property


    ''' <summary>
    ''' This is only a bare integer id. The class holds no reference to a related object, so looking
    ''' one up is left to the caller.
    ''' </summary>
    Public Overridable Property NHFCollectionDataFileId() As System.Nullable(Of Integer)
        Get
            Return _NHFCollectionDataFileId
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _NHFCollectionDataFileId = Value
        End Set

    End Property


End Class
End Namespace
