' Models one record of sixteen columns, each a nullable property backed by a private field, with
' Nothing standing for a missing value. Every property carries an AdDbColumnInfo attribute giving
' the column name, its DbType, its System.Data.SqlTypes counterpart and SQL type name, plus sizes
' and flags, so the column description sits on the property itself. The accessors only store and
' return values, so any validation, defaulting or persistence happens outside them. An object is
' built either empty and then filled property by property, or all at once through the full
' constructor.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlTypes

#End Region

Namespace Model

    ''' <summary>
    ''' Every instance carries whatever state AdEntity sets up, and because all properties are
    ''' Overridable, a derived class can intercept their reads and writes.
    ''' </summary>
    Public Class lg_SuitCase
        Inherits AdEntity

#Region " Constructors "

        ''' <summary>
        ''' Runs only the AdEntity constructor and leaves every field at Nothing; the full
        ''' constructor chains here first.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Takes one argument per column, in the same order as the properties below. accountid,
        ''' sectionid, consultantid, odinstallments, createdby, lastmodifiedby and originalsectionid
        ''' are all Integer?, so passing them out of order still compiles and silently stores values
        ''' in the wrong columns. Note that createdon comes before createdby, while lastmodifiedby
        ''' comes before lastmodifiedon.
        ''' </summary>
        Public Sub New( _
            ByVal suitcaseid As System.Nullable(Of Integer), _
            ByVal accountid As System.Nullable(Of Integer), _
            ByVal sectionid As System.Nullable(Of Integer), _
            ByVal consultantid As System.Nullable(Of Integer), _
            ByVal ondate As System.Nullable(Of DateTime), _
            ByVal odamount As System.Nullable(Of Decimal), _
            ByVal odinstallments As System.Nullable(Of Integer), _
            ByVal status As System.Nullable(Of Boolean), _
            ByVal description As String, _
            ByVal createdon As System.Nullable(Of DateTime), _
            ByVal createdby As System.Nullable(Of Integer), _
            ByVal lastmodifiedby As System.Nullable(Of Integer), _
            ByVal lastmodifiedon As System.Nullable(Of DateTime), _
            ByVal originalsectionid As System.Nullable(Of Integer), _
            ByVal closingdate As System.Nullable(Of DateTime), _
            ByVal closingdescription As String)

            ' Chaining means any setup placed in the parameterless constructor also runs for
            ' objects built through this overload.
            Me.New()

            ' Fields are written directly rather than through the properties, so a derived class's
            ' override of an Overridable setter does not run during construction; values are kept
            ' exactly as passed, Nothing included.
            _SuitCaseId = suitcaseid
            _AccountId = accountid
            _SectionId = sectionid
            _ConsultantId = consultantid
            _OnDate = ondate
            _ODAmount = odamount
            _ODInstallments = odinstallments
            _Status = status
            _Description = description
            _CreatedOn = createdon
            _CreatedBy = createdby
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _OriginalSectionId = originalsectionid
            _ClosingDate = closingdate
            _ClosingDescription = closingdescription

        End Sub

#End Region

#Region " Properties "

        Private _SuitCaseId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Every attribute in the class follows one positional pattern: DbType, an empty string,
        ''' the column name, 0, a size (4 here, Int32's byte width), Boolean flags mixed with the
        ''' CLR type and Nothing placeholders, two strings, two numbers (10 and 255 for int), the
        ''' SqlTypes type and the SQL type name. This is the only attribute that sets its ninth,
        ''' tenth, twelfth and fifteenth arguments to True.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "SuitCaseId", _
            0, _
            4, _
            False, _
            False, _
            False, _
            True, _
            True, _
            GetType(Integer), _
            True, _
            False, _
            Nothing, _
            True, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property SuitCaseId() As System.Nullable(Of Integer)
            Get
                Return _SuitCaseId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Stores the value without checks, so the identifier can be changed or cleared
                ' after the object exists.
                _SuitCaseId = Value
            End Set
        End Property

        Private _AccountId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Identical to SuitCaseId's attribute apart from the name and those four flags, which are
        ''' False here; the sixteenth argument is False and no table is named.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "AccountId", _
            0, _
            4, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

        Private _SectionId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The sixteenth argument is True, and the two strings name the column "SectionId" in
        ''' "lg_Section". Only this attribute and ConsultantId's set that flag, so only they carry
        ''' such a link.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "SectionId", _
            0, _
            4, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            True, _
            "SectionId", _
            "lg_Section", _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property SectionId() As System.Nullable(Of Integer)
            Get
                Return _SectionId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _SectionId = Value
            End Set
        End Property

        Private _ConsultantId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Follows the same linking pattern as SectionId, naming "ConsultantId" in "lg_Consultant";
        ''' the two strings stay meaningful only while the sixteenth argument is True.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "ConsultantId", _
            0, _
            4, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            True, _
            "ConsultantId", _
            "lg_Consultant", _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property ConsultantId() As System.Nullable(Of Integer)
            Get
                Return _ConsultantId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ConsultantId = Value
            End Set
        End Property

        Private _OnDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' DateTime columns pass 8 as the size and 23 and 3 as the trailing numbers. SqlDateTime
        ''' resolves through the System.Data.SqlTypes import to the same type the other date columns
        ''' spell SqlTypes.SqlDateTime. The eighth argument is False here, as it is on SuitCaseId,
        ''' AccountId, SectionId, ConsultantId, ODInstallments and Status; every other column passes
        ''' True.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "OnDate", _
            0, _
            8, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(DateTime), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            23, _
            3, _
            GetType(SqlDateTime), _
            "datetime" _
            )> _
        Public Overridable Property OnDate() As System.Nullable(Of DateTime)
            Get
                Return _OnDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _OnDate = Value
            End Set
        End Property

        Private _ODAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' Maps a Decimal to SQL money through SqlMoney, with size 8 and 19 as the first trailing
        ''' number. The setter stores the Decimal as given and does not round it to money's four
        ''' decimal places.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Decimal, _
            "", _
            "ODAmount", _
            0, _
            8, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(Decimal), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            19, _
            255, _
            GetType(SqlTypes.SqlMoney), _
            "money" _
            )> _
        Public Overridable Property ODAmount() As System.Nullable(Of Decimal)
            Get
                Return _ODAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _ODAmount = Value
            End Set
        End Property

        Private _ODInstallments As System.Nullable(Of Integer)
        ''' <summary>
        ''' The setter accepts zero and negative counts just as it accepts positive ones, so any
        ''' range rule on instalments has to be enforced by the caller.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "ODInstallments", _
            0, _
            4, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property ODInstallments() As System.Nullable(Of Integer)
            Get
                Return _ODInstallments
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ODInstallments = Value
            End Set
        End Property

        Private _Status As System.Nullable(Of Boolean)
        ''' <summary>
        ''' Nullable Boolean gives three states, True, False and Nothing. A plain If on it treats
        ''' Nothing as False, so callers that need to tell an unset status apart must test HasValue.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Boolean, _
            "", _
            "Status", _
            0, _
            1, _
            False, _
            False, _
            False, _
            False, _
            False, _
            GetType(Boolean), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            255, _
            255, _
            GetType(SqlTypes.SqlBoolean), _
            "bit" _
            )> _
        Public Overridable Property Status() As System.Nullable(Of Boolean)
            Get
                Return _Status
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _Status = Value
            End Set
        End Property

        Private _Description As String
        ''' <summary>
        ''' Has size 1000, DbType.String and SQL type varchar. The setter keeps strings of any
        ''' length, including Nothing and empty, so text longer than 1000 characters is not trimmed
        ''' here.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.String, _
            "", _
            "Description", _
            0, _
            1000, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(String), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            255, _
            255, _
            GetType(SqlTypes.SqlString), _
            "varchar" _
            )> _
        Public Overridable Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' CreatedOn, CreatedBy, LastModifiedBy and LastModifiedOn share the settings of the other
        ''' date and int columns, except that their eighth argument is True. Nothing in this class
        ''' stamps them; they hold whatever the constructor or a setter put there.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "CreatedOn", _
            0, _
            8, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(DateTime), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            23, _
            3, _
            GetType(SqlTypes.SqlDateTime), _
            "datetime" _
            )> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _CreatedBy As System.Nullable(Of Integer)
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "CreatedBy", _
            0, _
            4, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        Private _LastModifiedBy As System.Nullable(Of Integer)
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "LastModifiedBy", _
            0, _
            4, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "LastModifiedOn", _
            0, _
            8, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(DateTime), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            23, _
            3, _
            GetType(SqlTypes.SqlDateTime), _
            "datetime" _
            )> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

        Private _OriginalSectionId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Holds a section number like SectionId, but its attribute passes False and two Nothing
        ''' values where SectionId names lg_Section, and its eighth argument is True. Nothing here
        ''' copies SectionId into it, so the two can differ freely.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "OriginalSectionId", _
            0, _
            4, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property OriginalSectionId() As System.Nullable(Of Integer)
            Get
                Return _OriginalSectionId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _OriginalSectionId = Value
            End Set
        End Property

        Private _ClosingDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Closing fields are independent of Status in this class: setting ClosingDate or
        ''' ClosingDescription leaves Status unchanged, and clearing Status does not clear them.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "ClosingDate", _
            0, _
            8, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(DateTime), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            23, _
            3, _
            GetType(SqlTypes.SqlDateTime), _
            "datetime" _
            )> _
        Public Overridable Property ClosingDate() As System.Nullable(Of DateTime)
            Get
                Return _ClosingDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _ClosingDate = Value
            End Set
        End Property

        Private _ClosingDescription As String
        ''' <summary>
        ''' Matches Description's attribute in every argument except the column name, so both are
        ''' sized 1000 and map to varchar through SqlString.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.String, _
            "", _
            "ClosingDescription", _
            0, _
            1000, _
            False, _
            False, _
            True, _
            False, _
            False, _
            GetType(String), _
            False, _
            False, _
            Nothing, _
            False, _
            False, _
            Nothing, _
            Nothing, _
            255, _
            255, _
            GetType(SqlTypes.SqlString), _
            "varchar" _
            )> _
        Public Overridable Property ClosingDescription() As String
            Get
                Return _ClosingDescription
            End Get
            Set(ByVal Value As String)
                _ClosingDescription = Value
            End Set
        End Property

#End Region


    End Class

End Namespace
