' Holds one appraisal data record as an in-memory object with ten nullable fields. Each field is
' exposed through an overridable property tagged with a column-metadata attribute. The attribute
' records the column name, database type, size, nullability and key or foreign-key role. Values
' come in through the ten-argument constructor or the setters, and the getters return them
' unchanged. No member validates, converts or cross-checks anything, so the column rules exist
' only as attribute metadata, which .NET exposes by reflection over the properties.
Namespace Model

    Public Class t_AppraisalData

        ''' <summary>
        ''' Leaves every field at Nothing, including Text, so HasValue is False on every nullable
        ''' property until the caller assigns it.
        ''' </summary>
        Sub New()
        End Sub

        ''' <summary>
        ''' The parameters are positional, and six of them share the type Nullable(Of Integer).
        ''' Swapping two of the four leading ids, or CreatedBy and LastModifiedBy, compiles and
        ''' silently stores the wrong values. The three Nullable(Of DateTime) arguments (ondate,
        ''' createdon, lastmodifiedon) can be swapped the same way.
        ''' </summary>
        Sub New(ByVal appraisaldataid As System.Nullable(Of Integer) _
            , ByVal trainingnominationid As System.Nullable(Of Integer) _
            , ByVal parameteroptionid As System.Nullable(Of Integer) _
            , ByVal appraisalparameterid As System.Nullable(Of Integer) _
            , ByVal ondate As System.Nullable(Of DateTime) _
            , ByVal text As String _
            , ByVal createdby As System.Nullable(Of Integer) _
            , ByVal createdon As System.Nullable(Of DateTime) _
            , ByVal lastmodifiedby As System.Nullable(Of Integer) _
            , ByVal lastmodifiedon As System.Nullable(Of DateTime) _
            )
            ' Assigns the backing fields directly rather than through the properties, so an
            ' override of a setter in a derived class is not run during construction.
            Me._AppraisalDataId = appraisaldataid
            Me._TrainingNominationId = trainingnominationid
            Me._ParameterOptionId = parameteroptionid
            Me._AppraisalParameterId = appraisalparameterid
            Me._OnDate = ondate
            ' Text is stored as given: Nothing and an empty string stay distinct, and no length
            ' check is made against the size of 255 in its attribute.
            Me._Text = text
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute flags this column as primary key, identity, auto-increment and read-only.
        ''' Those flags are metadata only, and the property keeps a public setter, so code that
        ''' assigns it changes the object.
        ''' </summary>
        Private _AppraisalDataId As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalDataId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AppraisalDataId() As System.Nullable(Of Integer)
            Get
                Return Me._AppraisalDataId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AppraisalDataId = value
            End Set
        End Property

        ''' <summary>
        ''' TrainingNominationId is flagged AllowDbNull False, yet its type admits Nothing and the
        ''' class does not enforce the flag. An object from the empty constructor carries Nothing
        ''' here until it is set.
        ''' </summary>
        Private _TrainingNominationId As System.Nullable(Of Integer)
        ''' <summary>
        ''' FkColumnName and FkTableName together name the referenced column. Here it keeps the same
        ''' name in t_TrainingNomination, and ParameterOptionId and AppraisalParameterId below
        ''' follow the same pattern.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TrainingNominationId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TrainingNominationId", FkTableName:="t_TrainingNomination", NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TrainingNominationId() As System.Nullable(Of Integer)
            Get
                Return Me._TrainingNominationId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._TrainingNominationId = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike TrainingNominationId, this link and AppraisalParameterId are flagged AllowDbNull
        ''' True, so Nothing in either is allowed by the metadata.
        ''' </summary>
        Private _ParameterOptionId As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ParameterOptionId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ParameterOptionId", FkTableName:="t_ParameterOption", NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ParameterOptionId() As System.Nullable(Of Integer)
            Get
                Return Me._ParameterOptionId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._ParameterOptionId = value
            End Set
        End Property

        Private _AppraisalParameterId As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalParameterId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AppraisalParameterId", FkTableName:="t_AppraisalParameter", NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AppraisalParameterId() As System.Nullable(Of Integer)
            Get
                Return Me._AppraisalParameterId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AppraisalParameterId = value
            End Set
        End Property

        ''' <summary>
        ''' OnDate is one of only three columns flagged AllowDbNull False, with AppraisalDataId and
        ''' TrainingNominationId. It is still Nothing after the empty constructor.
        ''' </summary>
        Private _OnDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Date columns carry size 8, precision 23, scale 3 and SqlDateTime as the provider type.
        ''' This class applies no rounding, so a DateTime stored here keeps full .NET precision in
        ''' the object.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="OnDate", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23 _
            , NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property OnDate() As System.Nullable(Of DateTime)
            Get
                Return Me._OnDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._OnDate = value
            End Set
        End Property

        ''' <summary>
        ''' Text is the only reference-typed field. It is mapped as varchar, size 255, with DbType
        ''' String.
        ''' </summary>
        Private _Text As String
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Text", ColumnOrdinal:=0, ColumnSize:=255 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Text() As String
            Get
                Return Me._Text
            End Get
            Set(ByVal value As String)
                Me._Text = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and LastModifiedBy carry no foreign-key metadata, so nothing in this class
        ''' ties them to another table.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' CreatedOn is the only column whose metadata sets HasDefaultValue True. The object never
        ''' applies that default itself, so CreatedOn stays Nothing unless the constructor or setter
        ''' supplies a value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0 _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23 _
            , NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Setting LastModifiedBy does not touch LastModifiedOn or any other field. A caller that
        ''' wants both audit values to change must assign both.
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10 _
            , NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Every attribute in the class gives ColumnOrdinal 0, so declaration order, which matches
        ''' the constructor's parameter order, is the only column ordering the code shows.
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False _
            , DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing _
            , IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23 _
            , NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
