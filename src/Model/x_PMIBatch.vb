' Holds one batch record as plain fields behind overridable properties, with no validation or
' derived values. Callers either build an empty instance and set properties one by one, or pass
' every value at once to the full constructor. Either way, the same private backing fields are
' written, and the getters read them back.
Option Strict Off

Imports System


Namespace Model

    Public Class x_PMIBatch
         Inherits AdEntity


        ''' <summary>
        ''' Every field is Nullable or a String, so a value never supplied stays Nothing. Check
        ''' HasValue or compare to Nothing before reading .Value, which throws when empty.
        ''' </summary>
        Private _PMIBatchId As Nullable(Of Integer)

        Private _PMIEDLDetailId As Nullable(Of Integer)

        Private _EDLId As Nullable(Of Integer)

        Private _ApplicationDate As Nullable(Of Date)

        Private _Remarks As String

        Private _ReviewedBy As Nullable(Of Integer)

        ''' <summary>
        ''' Three-state flag: True, False, or Nothing when unset. In a VB If condition Nothing acts
        ''' as False, so an unset lock reads as unlocked.
        ''' </summary>
        Private _IsLocked As Nullable(Of Boolean)

        Private _CreatedBy As Nullable(Of Integer)

        Private _CreatedOn As Nullable(Of Date)

        Private _LastModifiedBy As Nullable(Of Integer)

        Private _LastModifiedOn As Nullable(Of Date)


        #Region " Constructors"

        ''' <summary>
        ''' Leaves every field Nothing, ready to be filled through the property setters.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Arguments are positional, and several share the type Nullable(Of Integer). Swapping two
        ''' ids still compiles but stores them in the wrong fields, so match the parameter order
        ''' exactly.
        ''' </summary>
        Public Sub New(pmibatchid As Nullable(Of Integer), pmiedldetailid As Nullable(Of Integer), edlid As Nullable(Of Integer), applicationdate As Nullable(Of Date), remarks As String, reviewedby As Nullable(Of Integer), islocked As Nullable(Of Boolean), createdby As Nullable(Of Integer), createdon As Nullable(Of Date), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of Date))
            _PMIBatchId = pmibatchid
            _PMIEDLDetailId = pmiedldetailid
            _EDLId = edlid
            _ApplicationDate = applicationdate
            _Remarks = remarks
            _ReviewedBy = reviewedby
            _IsLocked = islocked
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        #End Region

        #Region " Public Properties "

        ''' <summary>
        ''' Each property is Overridable, so a derived type can replace its getter or setter. An
        ''' override that does not call MyBase leaves the private field here untouched.
        ''' </summary>
        Public Overridable Property PMIBatchId() As Nullable(Of Integer)

            Get
                Return _PMIBatchId
            End Get

            Set
                _PMIBatchId = Value
            End Set

        End Property

        Public Overridable Property PMIEDLDetailId() As Nullable(Of Integer)

            Get
                Return _PMIEDLDetailId
            End Get

            Set
                _PMIEDLDetailId = Value
            End Set

        End Property

        Public Overridable Property EDLId() As Nullable(Of Integer)

            Get
                Return _EDLId
            End Get

            Set
                _EDLId = Value
            End Set

        End Property

        Public Overridable Property ApplicationDate() As Nullable(Of Date)

            Get
                Return _ApplicationDate
            End Get

            Set
                _ApplicationDate = Value
            End Set

        End Property

        ''' <summary>
        ''' Remarks is a reference type: Nothing and an empty string are distinct values, and both
        ''' are stored exactly as given.
        ''' </summary>
        Public Overridable Property Remarks() As String

            Get
                Return _Remarks
            End Get

            Set
                _Remarks = Value
            End Set

        End Property

        Public Overridable Property ReviewedBy() As Nullable(Of Integer)

            Get
                Return _ReviewedBy
            End Get

            Set
                _ReviewedBy = Value
            End Set

        End Property

        Public Overridable Property IsLocked() As Nullable(Of Boolean)

            Get
                Return _IsLocked
            End Get

            Set
                _IsLocked = Value
            End Set

        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Integer)

            Get
                Return _CreatedBy
            End Get

            Set
                _CreatedBy = Value
            End Set

        End Property

        ''' <summary>
        ''' Stored as passed, with no time zone or Kind adjustment in the setter, so CreatedOn and
        ''' LastModifiedOn keep whatever Date the caller supplies.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of Date)

            Get
                Return _CreatedOn
            End Get

            Set
                _CreatedOn = Value
            End Set

        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)

            Get
                Return _LastModifiedBy
            End Get

            Set
                _LastModifiedBy = Value
            End Set

        End Property

        ''' <summary>
        ''' Nothing here updates this or LastModifiedBy when other properties change; callers must
        ''' set both themselves.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)

            Get
                Return _LastModifiedOn
            End Get

            Set
                _LastModifiedOn = Value
            End Set

        End Property

        #End Region

    End Class

End Namespace
