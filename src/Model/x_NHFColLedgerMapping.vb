Imports System.ComponentModel.DataAnnotations
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common



Namespace Model

    ''' <summary>
    ''' The object model class for Table: x_NHFColLedgerMapping
    ''' </summary>
    Public Class x_NHFColLedgerMapping
        Inherits AdEntity

#Region "Constructors"

        ''' <summary>
        ''' Create a new instance of the <see cref="x_NHFColLedgerMapping"/> class.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Create a new instance of the <see cref="x_NHFColLedgerMapping"/> class.
        ''' </summary>
        Public Sub New(nhfcolledgermappingid As System.Nullable(Of Integer), nhfcollectionid As System.Nullable(Of Integer), ledgerid As System.Nullable(Of Integer), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime))
            ' Values go straight into the backing fields rather than through the properties, so an
            ' override of any Overridable setter in a derived class is not run while this
            ' constructor executes; any argument may be Nothing, which leaves that field without a
            ' value.
            _NHFColLedgerMappingId = nhfcolledgermappingid
            _NHFCollectionId = nhfcollectionid
            _LedgerId = ledgerid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Nullable, so an unset identifier (HasValue False, as after the parameterless
        ''' constructor) can be told apart from an explicit 0; no check is made on sign or range.
        ''' </summary>
        Private _NHFColLedgerMappingId As System.Nullable(Of Integer)
        Public Overridable Property NHFColLedgerMappingId() As System.Nullable(Of Integer)
            Get
                Return _NHFColLedgerMappingId
            End Get
            Set(value As System.Nullable(Of Integer))
                ' Stored as given, with no validation or change notification; the same holds for
                ' every setter in this class.
                _NHFColLedgerMappingId = value
            End Set
        End Property

        ''' <summary>
        ''' Like LedgerId below, this holds only a key value; no related object is loaded or checked
        ''' for existence here.
        ''' </summary>
        Private _NHFCollectionId As System.Nullable(Of Integer)
        Public Overridable Property NHFCollectionId() As System.Nullable(Of Integer)
            Get
                Return _NHFCollectionId
            End Get
            Set(value As System.Nullable(Of Integer))
                _NHFCollectionId = value
            End Set
        End Property

        Private _LedgerId As System.Nullable(Of Integer)
        Public Overridable Property LedgerId() As System.Nullable(Of Integer)
            Get
                Return _LedgerId
            End Get
            Set(value As System.Nullable(Of Integer))
                _LedgerId = value
            End Set
        End Property

        Private _CreatedBy As System.Nullable(Of Integer)
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' A Nullable DateTime keeps whatever Kind and time of day the caller supplied; nothing
        ''' here converts it to UTC or local time.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedBy and LastModifiedOn are independent fields, so setting one does not update
        ''' the other or the Created values; any pairing between them is up to the caller.
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                ' The getter returns exactly what was last stored, so reading it never fails even
                ' when no value was set; callers check HasValue before using Value.
                Return _LastModifiedOn
            End Get
            Set(value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property
#End Region

    End Class

End Namespace
