' Holds one record of commission-slab data as a plain in-memory object with ten nullable fields.
' The fields are filled either one by one through the properties or all at once through the full
' constructor, and they are read back unchanged. No member validates or computes anything, so
' callers may set and read fields in any order. A field left unset stays Nothing, not zero. Every
' property is Overridable, so a subclass can intercept reads or writes.
Imports System
Imports System.Data.SqlClient

Namespace Model
Public Class x_DDCommissionSlab

#Region " Variable Declarations "
        ''' <summary>
        ''' Each backing field is Nullable, so "no value" stays distinct from 0 or a default date.
        ''' </summary>
        private _DDCommissionSlabId As System.Nullable(Of Int32)
        private _AccountHeadId As System.Nullable(Of Int32)
        private _FromAmount As System.Nullable(Of Decimal)
        private _ToAmount As System.Nullable(Of Decimal)
        private _Factor As System.Nullable(Of Decimal)
        private _Commission As System.Nullable(Of Decimal)
        private _CreatedBy As System.Nullable(Of Int32)
        private _CreatedOn As System.Nullable(Of DateTime)
        private _LastModifiedBy As System.Nullable(Of Int32)
        private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region

#Region " Contructors "
    ''' <summary>
    ''' Leaves all ten fields as Nothing, for callers that fill the object property by property.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field by position. Several parameters share a type, so
    ''' swapping two of them, such as fromamount and toamount, still compiles and stores the values
    ''' crosswise.
    ''' </summary>
    Public Sub New (ByVal ddcommissionslabid As System.Nullable(Of Int32), ByVal accountheadid As System.Nullable(Of Int32), ByVal fromamount As System.Nullable(Of Decimal), ByVal toamount As System.Nullable(Of Decimal), ByVal factor As System.Nullable(Of Decimal), ByVal commission As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _DDCommissionSlabId = ddcommissionslabid
        _AccountHeadId = accountheadid
        _FromAmount = fromamount
        _ToAmount = toamount
        _Factor = factor
        _Commission = commission
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region " Properties "
    Public Overridable Property DDCommissionSlabId() As System.Nullable(Of Int32)
        Get
            Return _DDCommissionSlabId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _DDCommissionSlabId = Value
        End Set
    End Property
    Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _AccountHeadId = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing ties FromAmount to ToAmount: a pair such as 500 and 100 is stored exactly as given.
    ''' </summary>
    Public Overridable Property FromAmount() As System.Nullable(Of Decimal)
        Get
            Return _FromAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _FromAmount = Value
        End Set
    End Property
    Public Overridable Property ToAmount() As System.Nullable(Of Decimal)
        Get
            Return _ToAmount
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _ToAmount = Value
        End Set
    End Property
    ''' <summary>
    ''' Factor and Commission are stored independently, and neither is derived from the other here.
    ''' </summary>
    Public Overridable Property Factor() As System.Nullable(Of Decimal)
        Get
            Return _Factor
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _Factor = Value
        End Set
    End Property
    Public Overridable Property Commission() As System.Nullable(Of Decimal)
        Get
            Return _Commission
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            _Commission = Value
        End Set
    End Property
    ''' <summary>
    ''' The audit fields are never stamped automatically, so the caller must set CreatedBy and
    ''' CreatedOn itself.
    ''' </summary>
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Changing other properties does not update this value; it changes only when this setter is
    ''' called.
    ''' </summary>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region

End Class
End Namespace
