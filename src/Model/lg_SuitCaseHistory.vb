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
    ''' One hearing entry of a suit case, pointing back to its case through SuitCaseId. Like
    ''' lg_SuitCase, it maps through AdDbColumnInfo and makes no checks of its own.
    ''' </summary>
    Public Class lg_SuitCaseHistory
        Inherits AdEntity

#Region " Constructors "

        ''' <summary>
        ''' Builds an empty entry; all properties are Nothing until set or loaded.
        ''' </summary>
        Public Sub New()
            ' Both constructors pass through here, since the full constructor calls Me.New()
            ' first, so AdEntity's parameterless setup runs exactly once per instance before any
            ' field is assigned.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' suitcasehistoryid and suitcaseid are adjacent Integers, so swapped arguments compile
        ''' silently. The audit parameters come as createdby then createdon here, the reverse of the
        ''' order in lg_SuitCase, so calls copied between the two need care.
        ''' </summary>
        Public Sub New( _
            ByVal suitcasehistoryid As System.Nullable(Of Integer), _
            ByVal suitcaseid As System.Nullable(Of Integer), _
            ByVal hearingdate As System.Nullable(Of DateTime), _
            ByVal sectionid As System.Nullable(Of Integer), _
            ByVal description As String, _
            ByVal nexthearingdate As System.Nullable(Of DateTime), _
            ByVal createdby As System.Nullable(Of Integer), _
            ByVal createdon As System.Nullable(Of DateTime), _
            ByVal lastmodifiedby As System.Nullable(Of Integer), _
            ByVal lastmodifiedon As System.Nullable(Of DateTime))

            ' Base AdEntity setup runs before the fields are written.
            Me.New()

            ' Sets the fields directly, so overriding setters are not called during construction.
            _SuitCaseHistoryId = suitcasehistoryid
            ' Values are matched to fields by position alone: New(Nothing, 7, ...) yields an entry
            ' with no key of its own that points at case 7, while New(7, Nothing, ...) yields key
            ' 7 attached to no case.
            _SuitCaseId = suitcaseid
            _HearingDate = hearingdate
            _SectionId = sectionid
            ' Description is stored exactly as passed, Nothing or empty string included; nothing
            ' here trims it or checks it against the 1000 given in its attribute.
            _Description = description
            _NextHearingDate = nexthearingdate
            _CreatedBy = createdby
            _CreatedOn = createdon
            ' The modification pair comes from its own arguments and is not copied from the
            ' creation pair, so a new entry can carry creation values while both modification
            ' values stay Nothing.
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Key column of the entry, flagged the same way as lg_SuitCase.SuitCaseId. Attribute
        ''' arguments are positional, so keep their order and count.
        ''' </summary>
        Private _SuitCaseHistoryId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Only this attribute passes True in the ninth, tenth, twelfth and fifteenth positions,
        ''' the pattern that sets the key apart from every other column here; copy the full argument
        ''' list when declaring another key.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.Int32, _
            "", _
            "SuitCaseHistoryId", _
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
        Public Overridable Property SuitCaseHistoryId() As System.Nullable(Of Integer)
            Get
                ' An entry built with the parameterless constructor returns Nothing here; HasValue
                ' is then False, which is distinct from a key of 0.
                Return _SuitCaseHistoryId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Any Integer is stored unchecked, including 0 or a negative, and a subclass may
                ' override this setter to behave differently.
                _SuitCaseHistoryId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as referring to SuitCaseId in lg_SuitCase. An entry whose case does not exist
        ''' breaks that reference.
        ''' </summary>
        Private _SuitCaseId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Positions sixteen to eighteen carry the reference: True, then the column name and the
        ''' table lg_SuitCase; SectionId uses the same three slots for lg_Section, and these two are
        ''' the only columns here that fill them.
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
            False, _
            False, _
            GetType(Integer), _
            False, _
            False, _
            Nothing, _
            False, _
            True, _
            "SuitCaseId", _
            "lg_SuitCase", _
            10, _
            255, _
            GetType(SqlTypes.SqlInt32), _
            "int" _
            )> _
        Public Overridable Property SuitCaseId() As System.Nullable(Of Integer)
            Get
                ' Returns Nothing when no case has been set, leaving the entry tied to no
                ' lg_SuitCase.
                Return _SuitCaseId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Changing this moves the entry to another case in memory only; no reference is
                ' checked when the value is set.
                _SuitCaseId = Value
            End Set
        End Property

        ''' <summary>
        ''' HearingDate and NextHearingDate are independent. Nothing here keeps the next hearing
        ''' after this one or carries it into a new entry.
        ''' </summary>
        Private _HearingDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Unlike NextHearingDate, this column passes False in the eighth position, so the two date
        ''' columns are declared differently even though both properties accept Nothing.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "HearingDate", _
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
            GetType(SqlTypes.SqlDateTime), _
            "datetime" _
            )> _
        Public Overridable Property HearingDate() As System.Nullable(Of DateTime)
            Get
                ' The stored value keeps its time part, so comparing by day needs .Value.Date
                ' after checking HasValue.
                Return _HearingDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Any DateTime is accepted here, though a value such as DateTime.MinValue lies
                ' outside the SqlDateTime range named in the attribute.
                _HearingDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The section recorded on this entry, declared against lg_Section. It is neither read from
        ''' nor written back to the case's own SectionId.
        ''' </summary>
        Private _SectionId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Declared with the same type, size and reference pattern as SuitCaseId, so the two
        ''' attributes differ only in column name and target table.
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
                ' Returns Nothing when no section was recorded for this hearing.
                Return _SectionId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Stored without lookup; the Id is not checked against lg_Section here.
                _SectionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing and an empty string remain distinct values in this field.
        ''' </summary>
        Private _Description As String
        ''' <summary>
        ''' The fifth position gives 1000 and the nineteenth 255, with SQL type varchar; the True in
        ''' the eighth position is shared with NextHearingDate and the four audit columns.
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
                ' No length limit is applied in memory, so a string longer than 1000 characters is
                ' kept whole.
                _Description = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing means no following hearing was recorded on this entry.
        ''' </summary>
        Private _NextHearingDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Identical to the HearingDate attribute apart from the column name and the True in the
        ''' eighth position.
        ''' </summary>
        <AdDbColumnInfo( _
            System.Data.DbType.DateTime, _
            "", _
            "NextHearingDate", _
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
        Public Overridable Property NextHearingDate() As System.Nullable(Of DateTime)
            Get
                Return _NextHearingDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Accepted regardless of HearingDate; a next hearing five days before this hearing
                ' is stored as is.
                _NextHearingDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The four audit columns share one attribute shape per type: Int32 with size 4 for the
        ''' user columns, DateTime with size 8 for the timestamps, each with True in the eighth
        ''' position.
        ''' </summary>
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
                ' Nothing in this class fills this in; it holds whatever the constructor or a
                ' caller assigned.
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Independent of CreatedBy: either can be set without the other, so one may be Nothing
        ''' while the other has a value.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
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
                ' A later assignment overwrites the creation time; the class does not guard the
                ' value once it has been set.
                _CreatedOn = Value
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
                ' Not updated when other properties change; setting Description, for instance,
                ' leaves this as it was.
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
                ' Not compared with CreatedOn, so a modification time earlier than the creation
                ' time is kept.
                _LastModifiedOn = Value
            End Set
        End Property

#End Region


    End Class

End Namespace
