' Holds one report's settings as a plain mutable object: identifiers, display texts, two report
' numbers, a navigation target, an active flag, audit stamps and a sequence number. Each value
' sits in a private field and is reached through an overridable property whose getter and setter
' pass it through unchanged, so there is no shared state and no required call order. An instance
' is filled either in one step by the fifteen-argument constructor or one property at a time after
' the empty constructor. Both paths write the same fields, and nothing is checked or converted on
' the way.
Imports System


Namespace Model

#Region "g_ReportSettings"	

    ''' <summary>
    ''' Keeps no rules between values, so a record can carry a ParentReportId equal to its own
    ''' ReportId, or a LastModifiedOn earlier than CreatedOn.
    ''' </summary>
    Public Class g_ReportSettings

#Region "Declarations"

        ''' <summary>
        ''' The numeric, flag and date fields are Nullable, so "not set" (Nothing, HasValue False)
        ''' stays distinct from 0, False or DateTime.MinValue.
        ''' </summary>
        Private _ReportId As System.Nullable(Of Int32)
        Private _ModuleId As System.Nullable(Of Int32)
        Private _ParentReportId As System.Nullable(Of Int32)
        ''' <summary>
        ''' String fields start as Nothing rather than an empty string until assigned.
        ''' </summary>
        Private _MenuCaption As System.String
        Private _Heading As System.String
        Private _Description As System.String
        Private _TrustBankReportNo As System.String
        Private _BankReportNo As System.String
        Private _NavigateUrl As System.String
        Private _IsActive As System.Nullable(Of Boolean)
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        Private _SequenceNumber As System.Nullable(Of Int32)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, so callers reading a property must handle the unset case.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are taken by position, and several neighbours share a type: three Nullable
        ''' Int32 ids come first, then six strings. Swapping moduleid and parentreportid, or heading
        ''' and description, still compiles and stores the values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal reportid As System.Nullable(Of Int32), ByVal moduleid As System.Nullable(Of Int32), ByVal parentreportid As System.Nullable(Of Int32), ByVal menucaption As System.String, ByVal heading As System.String, ByVal description As System.String, ByVal trustbankreportno As System.String, ByVal bankreportno As System.String, ByVal navigateurl As System.String, ByVal isactive As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal sequencenumber As System.Nullable(Of Int32))
            Me._ReportId = reportid
            Me._ModuleId = moduleid
            Me._ParentReportId = parentreportid
            Me._MenuCaption = menucaption
            Me._Heading = heading
            Me._Description = description
            Me._TrustBankReportNo = trustbankreportno
            Me._BankReportNo = bankreportno
            Me._NavigateUrl = navigateurl
            Me._IsActive = isactive
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._SequenceNumber = sequencenumber
        End Sub

#End Region



#Region "Properties"

        ''' <summary>
        ''' Being Overridable, each property lets a derived class replace its get and set. In this
        ''' class they only read and write the backing field.
        ''' </summary>
        Public Overridable Property ReportId() As System.Nullable(Of Int32)
            Get
                Return _ReportId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ReportId = value
            End Set
        End Property

        Public Overridable Property ModuleId() As System.Nullable(Of Int32)
            Get
                Return _ModuleId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ModuleId = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here links this id to any other record or prevents a cycle of parents.
        ''' </summary>
        Public Overridable Property ParentReportId() As System.Nullable(Of Int32)
            Get
                Return _ParentReportId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ParentReportId = value
            End Set
        End Property

        Public Overridable Property MenuCaption() As System.String
            Get
                Return _MenuCaption
            End Get
            Set(ByVal value As System.String)
                _MenuCaption = value
            End Set
        End Property

        Public Overridable Property Heading() As System.String
            Get
                Return _Heading
            End Get
            Set(ByVal value As System.String)
                _Heading = value
            End Set
        End Property

        Public Overridable Property Description() As System.String
            Get
                Return _Description
            End Get
            Set(ByVal value As System.String)
                _Description = value
            End Set
        End Property

        ''' <summary>
        ''' Backed by _TrustBankReportNo, the same field the constructor fills from
        ''' trustbankreportno, so a value passed there is read back through this property.
        ''' </summary>
        Public Overridable Property MelleLioReportNo() As System.String
            Get
                Return _TrustBankReportNo
            End Get
            Set(ByVal value As System.String)
                _TrustBankReportNo = value
            End Set
        End Property

        Public Overridable Property BankReportNo() As System.String
            Get
                Return _BankReportNo
            End Get
            Set(ByVal value As System.String)
                _BankReportNo = value
            End Set
        End Property

        Public Overridable Property NavigateUrl() As System.String
            Get
                Return _NavigateUrl
            End Get
            Set(ByVal value As System.String)
                _NavigateUrl = value
            End Set
        End Property

        ''' <summary>
        ''' A VB If on this value treats Nothing as False, so an unset flag and an explicit False
        ''' look the same unless HasValue is checked first.
        ''' </summary>
        Public Overridable Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return _IsActive
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsActive = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given, with no time-zone conversion or comparison against LastModifiedOn.
        ''' </summary>
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class orders records by this value or prevents two records from sharing
        ''' the same number.
        ''' </summary>
        Public Overridable Property SequenceNumber() As System.Nullable(Of Int32)
            Get
                Return _SequenceNumber
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _SequenceNumber = value
            End Set
        End Property


#End Region

    End Class
#End Region

End Namespace
