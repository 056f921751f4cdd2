''' <summary>
''' Holds one compared item as plain get/set pairs with no validation or cross-field checks, so any
''' combination of values can be stored; keeping the amounts, labels and parent fields consistent is
''' left to the code that fills it.
''' </summary>
Public Class cls_Diff
    ''' <summary>年度</summary>
    Private mdi_Year As Integer = 0
    ''' <summary>
    ''' Year and U_ID both start at 0, so a value that was never set cannot be told apart from an
    ''' explicit 0.
    ''' </summary>
    Public Property Year() As Integer
        Get
            Return mdi_Year
        End Get
        Set(ByVal value As Integer)
            mdi_Year = value
        End Set
    End Property

    ''' <summary>バージョン種類差異</summary>
    Private mdl_DiffType As Integer = -1
    ''' <summary>
    ''' The backing field starts at -1 rather than 0, so a record whose kind of difference was never
    ''' assigned can be told apart from one assigned 0.
    ''' </summary>
    Public Property DiffType() As Integer
        Get
            Return mdl_DiffType
        End Get
        Set(ByVal value As Integer)
            mdl_DiffType = value
        End Set
    End Property

    ''' <summary>一意なID</summary>
    Private mdi_Uid As Integer = 0
    Public Property U_ID() As Integer
        Get
            Return mdi_Uid
        End Get
        Set(ByVal value As Integer)
            mdi_Uid = value
        End Set
    End Property

    ''' <summary>当期値(連結版)</summary>
    Private mdi_AmountCYT As Double = 0
    ''' <summary>
    ''' All four amounts start at 0 and are plain Double, so an item missing from a period reads the
    ''' same as an item whose amount is zero; a caller that needs that distinction must track it
    ''' separately.
    ''' </summary>
    Public Property Amount_CYT() As Double
        Get
            Return mdi_AmountCYT
        End Get
        Set(ByVal value As Double)
            mdi_AmountCYT = value
        End Set
    End Property

    ''' <summary>当期値(単体版)</summary>
    Private mdi_AmountCYS As Double = 0
    Public Property Amount_CYS() As Double
        Get
            Return mdi_AmountCYS
        End Get
        Set(ByVal value As Double)
            mdi_AmountCYS = value
        End Set
    End Property

    ''' <summary>前期値(連結版)</summary>
    Private mdi_AmountPYT As Double = 0
    Public Property Amount_PYT() As Double
        Get
            Return mdi_AmountPYT
        End Get
        Set(ByVal value As Double)
            mdi_AmountPYT = value
        End Set
    End Property

    ''' <summary>前期値(単体版)</summary>
    Private mdi_AmountPYS As Double = 0
    Public Property Amount_PYS() As Double
        Get
            Return mdi_AmountPYS
        End Get
        Set(ByVal value As Double)
            mdi_AmountPYS = value
        End Set
    End Property

    ''' <summary>ラベル(連結版)</summary>
    Private mdi_LabelT As String = ""
    ''' <summary>
    ''' Labels start as an empty string, not Nothing, so string methods called on an untouched
    ''' record do not throw unless a caller has assigned Nothing.
    ''' </summary>
    Public Property Label_T() As String
        Get
            Return mdi_LabelT
        End Get
        Set(ByVal value As String)
            mdi_LabelT = value
        End Set
    End Property

    ''' <summary>ラベル(単体版)</summary>
    Private mdi_LabelS As String = ""
    Public Property Label_S() As String
        Get
            Return mdi_LabelS
        End Get
        Set(ByVal value As String)
            mdi_LabelS = value
        End Set
    End Property

    ''' <summary>当期科目の親科目(連結版)</summary>
    Private mdl_RelationCYAT As String = ""
    ''' <summary>
    ''' The eight relation properties split by period and by the same two variants as the amounts
    ''' and labels, and each parent-item property pairs with the label property of the same period
    ''' and variant, e.g. Relation_CYAT with Relation_CYLT. All start empty, so an item with no
    ''' parent keeps empty strings.
    ''' </summary>
    Public Property Relation_CYAT() As String
        Get
            Return mdl_RelationCYAT
        End Get
        Set(ByVal value As String)
            mdl_RelationCYAT = value
        End Set
    End Property

    ''' <summary>当期科目の親科目のラベル(連結版)</summary>
    Private mdl_RelationCYLT As String = ""
    Public Property Relation_CYLT() As String
        Get
            Return mdl_RelationCYLT
        End Get
        Set(ByVal value As String)
            mdl_RelationCYLT = value
        End Set
    End Property

    ''' <summary>前期科目の親科目(連結版)</summary>
    Private mdl_RelationPYAT As String = ""
    Public Property Relation_PYAT() As String
        Get
            Return mdl_RelationPYAT
        End Get
        Set(ByVal value As String)
            mdl_RelationPYAT = value
        End Set
    End Property

    ''' <summary>前期科目の親科目のラベル(連結版)</summary>
    Private mdl_RelationPYLT As String = ""
    Public Property Relation_PYLT() As String
        Get
            Return mdl_RelationPYLT
        End Get
        Set(ByVal value As String)
            mdl_RelationPYLT = value
        End Set
    End Property

    ''' <summary>当期科目の親科目(単体版)</summary>
    Private mdl_RelationCYAS As String = ""
    Public Property Relation_CYAS() As String
        Get
            Return mdl_RelationCYAS
        End Get
        Set(ByVal value As String)
            mdl_RelationCYAS = value
        End Set
    End Property

    ''' <summary>当期科目の親科目のラベル(単体版)</summary>
    Private mdl_RelationCYLS As String = ""
    Public Property Relation_CYLS() As String
        Get
            Return mdl_RelationCYLS
        End Get
        Set(ByVal value As String)
            mdl_RelationCYLS = value
        End Set
    End Property

    ''' <summary>前期科目の親科目(単体版)</summary>
    Private mdl_RelationPYAS As String = ""
    Public Property Relation_PYAS() As String
        Get
            Return mdl_RelationPYAS
        End Get
        Set(ByVal value As String)
            mdl_RelationPYAS = value
        End Set
    End Property

    ''' <summary>前期科目の親科目のラベル(単体版)</summary>
    Private mdl_RelationPYLS As String = ""
    ''' <summary>
    ''' Setting a parent-item property never updates its paired label, so a caller that changes a
    ''' parent must also set the matching label to keep the two in step.
    ''' </summary>
    Public Property Relation_PYLS() As String
        Get
            Return mdl_RelationPYLS
        End Get
        Set(ByVal value As String)
            mdl_RelationPYLS = value
        End Set
    End Property
End Class
