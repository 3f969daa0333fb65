' Holds one log record as eight values (an identifier, a number string, a decimal amount, creator
' and last-modifier ids with their timestamps, and a collection id), each exposed through a plain
' get/set property over a private field. The parameterless constructor leaves every field of this
' class Nothing, while the eight-argument one fills them all at once. No property validates or
' derives anything, so callers must keep values consistent themselves.
Option Explicit On
Imports System
Imports Pelravia.Bank.Model

Namespace Model

    Public Class x_NHFDataFileLog
        Inherits AdEntity

#Region " Constructors"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Four parameters share the Int32? type, so swapping createdby, lastmodifiedby or
        ''' nhfcollectionid still compiles; naming arguments at the call site avoids silent mix-ups.
        ''' </summary>
        Public Sub New(ByVal nhfdatafilelogid As System.Nullable(Of System.Int32), _
                       ByVal nhfnumber As System.String, _
                       ByVal amount As System.Nullable(Of System.Decimal), _
                       ByVal createdby As System.Nullable(Of System.Int32), _
                       ByVal createdon As System.Nullable(Of System.DateTime), _
                       ByVal lastmodifiedby As System.Nullable(Of System.Int32), _
                       ByVal lastmodifiedon As System.Nullable(Of System.DateTime), _
                       ByVal nhfcollectionid As System.Nullable(Of System.Int32))
            ' Fields are assigned directly rather than through the Overridable properties, so
            ' setter overrides in a derived class do not run during construction.
            _NHFDataFileLogId = nhfdatafilelogid
            _NHFNumber = nhfnumber
            _Amount = amount
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _NHFCollectionId = nhfcollectionid
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' The backing fields are private, so a derived type overriding these properties must call
        ''' the base property to read or store the value.
        ''' </summary>
        Public Overridable Property NHFDataFileLogId() As System.Nullable(Of System.Int32)
            Get
                Return _NHFDataFileLogId
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _NHFDataFileLogId = value
            End Set
        End Property
        Private _NHFDataFileLogId As System.Nullable(Of System.Int32)

        ''' <summary>
        ''' Nothing and an empty string are stored exactly as given, with no trimming or length
        ''' check.
        ''' </summary>
        Public Overridable Property NHFNumber() As System.String
            Get
                Return _NHFNumber
            End Get
            Set(ByVal value As System.String)
                _NHFNumber = value
            End Set
        End Property
        Private _NHFNumber As System.String

        ''' <summary>
        ''' Being Decimal?, Nothing here means unset and differs from zero: after Amount = 0D,
        ''' Amount.HasValue is True.
        ''' </summary>
        Public Overridable Property Amount() As System.Nullable(Of System.Decimal)
            Get
                Return _Amount
            End Get
            Set(ByVal value As System.Nullable(Of System.Decimal))
                _Amount = value
            End Set
        End Property
        Private _Amount As System.Nullable(Of System.Decimal)

        Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _CreatedBy = value
            End Set
        End Property
        Private _CreatedBy As System.Nullable(Of System.Int32)

        Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                _CreatedOn = value
            End Set
        End Property
        Private _CreatedOn As System.Nullable(Of System.DateTime)

        Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _LastModifiedBy = value
            End Set
        End Property
        Private _LastModifiedBy As System.Nullable(Of System.Int32)

        Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                _LastModifiedOn = value
            End Set
        End Property
        Private _LastModifiedOn As System.Nullable(Of System.DateTime)

        ''' <summary>
        ''' Only the Int32? id is kept; no collection object is referenced and the id's existence is
        ''' never checked.
        ''' </summary>
        Public Overridable Property NHFCollectionId() As System.Nullable(Of System.Int32)
            Get
                Return _NHFCollectionId
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _NHFCollectionId = value
            End Set
        End Property
        Private _NHFCollectionId As System.Nullable(Of System.Int32)

#End Region

    End Class

End Namespace
