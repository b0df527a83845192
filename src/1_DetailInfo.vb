' Defines the record types for a drilling daily report: header details for the company and
' equipment, depth-keyed log rows for soil, rock, tests, groundwater and drilling conditions, and
' code lists with their explanations. Every scalar field is a String, so depths, pressures and
' counts are stored as entered and are not parsed here. Most structures pair an initial method,
' which sets each string to "" and gives each list field a new empty list, with DataExits, which
' joins every field (including nested lists) and returns True when the result has any character. A
' record with list fields must have initial called before DataExits, because a list left as
' Nothing makes the loop over it throw. These are structures, so copying a record copies its
' fields, but both copies point at the same List objects.
Namespace DailyReport
    '調査会社
    Public Structure SurvayCompanyStructure
        ''' <summary>
        ''' Header record for the survey company. All six fields are free text, so no format check
        ''' is applied to the telephone field or the person fields.
        ''' </summary>
        Public Name As String           '会社名
        Public Tel As String            'Ｔｅｌ
        Public Engineer As String       '技術者名
        Public Agent As String          '代理人
        Public Kantei As String         '鑑定
        Public Sekinin As String        '責任者
        ''' <summary>
        ''' Sets every field to "". A newly declared structure has all fields set to Nothing, and
        ''' this gives it a known empty state before it is filled.
        ''' </summary>
        Public Sub initial()
            Name = ""
            Tel = ""
            Engineer = ""
            Agent = ""
            Kantei = ""
            Sekinin = ""
        End Sub
        ''' <summary>
        ''' Reports whether any field holds text by joining all six and testing the combined length.
        ''' String + String treats a Nothing field as empty, so a record that was never initialised
        ''' returns False instead of throwing. Example: Tel = "03" with the rest empty gives data =
        ''' "03", length 2, True. A field holding only a space also counts, so " " alone returns
        ''' True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Name
            data += Tel
            data += Engineer
            data += Agent
            data += Kantei
            data += Sekinin
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ボーリングベース機械
    Public Structure BoringBaseStructure
        ''' <summary>
        ''' Machine setup for the borehole. Values that look numeric are kept as strings, so no
        ''' range or unit is enforced here, and "" means not entered.
        ''' </summary>
        Public Altitude As String       '標高
        Public Length As String         '延長
        Public Design As String         '計画深度
        Public Angle As String          '角度
        Public Direction As String      '方向
        Public GroundSlope As String    '地盤勾配
        ''' <summary>
        ''' Same reset pattern as the company record. It has no list fields, so skipping it only
        ''' leaves fields as Nothing, and DataExits treats Nothing as empty.
        ''' </summary>
        Public Sub initial()
            Altitude = ""
            Length = ""
            Design = ""
            Angle = ""
            Direction = ""
            GroundSlope = ""
        End Sub
        ''' <summary>
        ''' Only the combined length matters. With Angle = "0" and everything else empty, data =
        ''' "0", length 1, True, so a zero value still counts as data.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Altitude
            data += Length
            data += Design
            data += Angle
            data += Direction
            data += GroundSlope

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'テストボーリング
    Public Structure TestBoringStructure
        ''' <summary>
        ''' Three-field equipment record with the same initial/DataExits pattern as the header
        ''' records.
        ''' </summary>
        Public Name As String       '機種
        Public Ability As String    'Ａ
        Public Method As String     '方式
        Public Sub initial()
            Name = ""
            Ability = ""
            Method = ""
        End Sub
        ''' <summary>
        ''' Returns False only when Name, Ability and Method are all "" or Nothing.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Name
            data += Ability
            data += Method
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'Ｅｎｇｉｎｅ
    Public Structure EngineStructure
        ''' <summary>
        ''' Engine record: model, capacity and unit count, all as strings. Unit is not checked to be
        ''' a number.
        ''' </summary>
        Public Name As String       '機種
        Public Ability As String    '能力
        Public Unit As String       '台数
        Public Sub initial()
            Name = ""
            Ability = ""
            Unit = ""
        End Sub
        ''' <summary>
        ''' Unit = "0" alone still makes this return True, because the check is on text length, not
        ''' on value.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Name
            data += Ability
            data += Unit
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ハンマー
    Public Structure HammerStructure
        ''' <summary>
        ''' Code/name pair. The same two-field shape is used for several separate types below.
        ''' </summary>
        Public Code As String   '記号
        Public Name As String   '名称
        Public Sub initial()
            Code = ""
            Name = ""
        End Sub
        ''' <summary>
        ''' True when either Code or Name has text. Example: Code = "A", Name = "" gives "A", length
        ''' 1.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Name
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Same Code/Name shape as the hammer record but a distinct type, so each has to be initialised
    ''' and tested separately.
    ''' </summary>
    Public Structure NValueRecordStructure
        Public Code As String   '記号
        Public Name As String   '名称
        Public Sub initial()
            Code = ""
            Name = ""
        End Sub
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Name
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ポンプ
    Public Structure PumpStructure
        ''' <summary>
        ''' Same three fields as the engine record but a separate type, so one cannot be assigned to
        ''' the other.
        ''' </summary>
        Public Name As String       '機種
        Public Ability As String    '能力
        Public Unit As String       '台数
        Public Sub initial()
            Name = ""
            Ability = ""
            Unit = ""
        End Sub
        ''' <summary>
        ''' Joins Name, Ability and Unit. Empty or Nothing in all three is the only case that
        ''' returns False.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Name
            data += Ability
            data += Unit
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ヤグラ
    Public Structure YaguraStructure
        ''' <summary>
        ''' Code/name pair with the same shape as the hammer record.
        ''' </summary>
        Public Code As String   '記号
        Public Name As String   '名称
        Public Sub initial()
            Code = ""
            Name = ""
        End Sub
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Name
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '土質
    Public Structure DoshitsuStructure
        ''' <summary>
        ''' Soil row keyed by Depth with two parallel classification sets, suffix 1 and suffix 2,
        ''' each with a class, symbol and colour code.
        ''' </summary>
        Public Depth As String  '深度(m)
        Public Kubun1 As String '区分
        Public Kigou1 As String '記号
        Public Code1 As String  '色調　CODE
        Public Kubun2 As String '区分
        Public Kigou2 As String '記号
        Public Code2 As String  '色調　CODE
        ''' <summary>
        ''' Clears both classification sets together, so reusing a row after initial leaves no stale
        ''' second set.
        ''' </summary>
        Public Sub initial()
            Depth = ""
            Kubun1 = ""
            Kigou1 = ""
            Code1 = ""
            Kubun2 = ""
            Kigou2 = ""
            Code2 = ""
        End Sub
        ''' <summary>
        ''' Both sets are treated equally, so a row with only Kubun2 filled still returns True. The
        ''' row does not need a Depth to count as present.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun1
            data += Kigou1
            data += Code1
            data += Kubun2
            data += Kigou2
            data += Code2
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'GANSEKI CODE
    Public Structure GansekiCodeStructure
        ''' <summary>
        ''' Leaf rock code entry. It has no DataExits of its own; its four fields are checked only
        ''' through GansekiStructure.DataExits.
        ''' </summary>
        Public Rock As String
        Public RockFace As String
        Public Meta_Rock As String
        Public Meta_RockFace As String

        ''' <summary>
        ''' Sets the four strings to "". Fields left as Nothing would also read as empty in the
        ''' parent's check.
        ''' </summary>
        Public Sub initial()
            Rock = ""
            RockFace = ""
            Meta_Rock = ""
            Meta_RockFace = ""
        End Sub
    End Structure
    'コードグループ
    Public Structure GroupStructure
        ''' <summary>
        ''' Named group of rock codes. A group with a non-empty GroupCode and an empty Codes list
        ''' still makes the parent rock row count as filled.
        ''' </summary>
        Public GroupCode As String
        Public Codes As List(Of GansekiCodeStructure)
        ''' <summary>
        ''' Creates a new list instead of clearing the current one. Calling initial on a group
        ''' already in use detaches only this copy from its old Codes list; other copies of the
        ''' structure keep the old list and its entries.
        ''' </summary>
        Public Sub initial()
            GroupCode = ""
            Codes = New List(Of GansekiCodeStructure)
        End Sub
    End Structure
    '岩石
    Public Structure GansekiStructure
        ''' <summary>
        ''' Rock row: depth, name, symbol, and a two-level list of code groups.
        ''' </summary>
        Public Depth As String              '深度(m)
        Public Name As String               '区分(名称)
        Public Kigou As String              '記号
        Public Groups As List(Of GroupStructure)
        ''' <summary>
        ''' Must run before DataExits. In a new structure Groups is Nothing, and Groups.Count would
        ''' then throw a NullReferenceException.
        ''' </summary>
        Public Sub initial()
            Depth = ""
            Name = ""
            Kigou = ""
            Groups = New List(Of GroupStructure)
        End Sub
        ''' <summary>
        ''' Walks two levels: each group's GroupCode, then each code's four fields. Example: Depth,
        ''' Name and Kigou empty, one group with GroupCode "" holding one code with Rock = "G" gives
        ''' data = "G", True. Each nested Codes list must also exist, so groups should be created
        ''' through GroupStructure.initial.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Name
            data += Kigou
            ' Groups(i) returns a copy of the group structure, but its Codes field refers to the
            ' same list, so reading through the copy sees the current codes.
            For i = 0 To Groups.Count - 1
                data += Groups(i).GroupCode
                For ii = 0 To Groups(i).Codes.Count - 1
                    data += Groups(i).Codes(ii).Rock
                    data += Groups(i).Codes(ii).RockFace
                    data += Groups(i).Codes(ii).Meta_Rock
                    data += Groups(i).Codes(ii).Meta_RockFace
                Next
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '漸移帯
    Public Structure ShikityouStructure
        ''' <summary>
        ''' Depth/name pair with the same two-field check as the code/name records.
        ''' </summary>
        Public Depth As String      '深度
        Public Name As String       '名称
        Public Sub initial()
            Depth = ""
            Name = ""
        End Sub
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Name
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '観察ー下端面
    Public Structure ObservationStructure
        ''' <summary>
        ''' Interval record with upper and lower depths and a free-text Record.
        ''' </summary>
        Public Upper_depth As String
        Public Lower_depth As String
        Public Record As String
        ''' <summary>
        ''' Written Initial with a capital I, unlike the other types. VB names are case-insensitive,
        ''' so callers can use initial or Initial.
        ''' </summary>
        Public Sub Initial()
            Upper_depth = ""
            Lower_depth = ""
            Record = ""
        End Sub
        ''' <summary>
        ''' True if either depth or the Record text is filled. A Record with no depths still counts.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_depth
            data += Lower_depth
            data += Record
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '観察ー下端面のみ
    Public Structure ObservationLineStructure
        ''' <summary>
        ''' Holds only a lower depth, for entries that need no upper bound.
        ''' </summary>
        Public Lower_depth As String        '深度（ｍ）
        Public Sub initial()
            Lower_depth = ""
        End Sub
        ''' <summary>
        ''' With one field, this reduces to testing whether Lower_depth is non-empty.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_depth
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '標準貫入
    Public Structure StandardPenetrationStructure
        ''' <summary>
        ''' Penetration test row: blow counts and penetrations for three 10 cm increments, plus
        ''' totals in Hit and Pene and a remark. The totals are stored separately, and nothing here
        ''' recomputes them or checks them against the increments.
        ''' </summary>
        Public Depth As String      '深度（ｍ）
        Public Hit0_10 As String    '打数　0～10㎝
        Public Pene0_10 As String   '貫入　0～10㎝
        Public Hit10_20 As String   '打数　10～20㎝
        Public Pene10_20 As String  '貫入　10～20㎝
        Public Hit20_30 As String   '打数　20～30㎝
        Public Pene20_30 As String  '貫入　20～30㎝
        Public Hit As String        '打数
        Public Pene As String       '貫入量(㎝)
        Public Remark As String     '摘要　1
        ''' <summary>
        ''' Clears all ten fields, including the totals, so a reused row cannot keep old totals
        ''' beside new increment values.
        ''' </summary>
        Public Sub initial()
            Depth = ""
            Hit0_10 = ""
            Pene0_10 = ""
            Hit10_20 = ""
            Pene10_20 = ""
            Hit20_30 = ""
            Pene20_30 = ""
            Hit = ""
            Pene = ""
            Remark = ""
        End Sub
        ''' <summary>
        ''' Any of the ten fields makes the row count. Example: Depth = "3.15" alone returns True
        ''' even with no blow counts entered.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Hit0_10
            data += Pene0_10
            data += Hit10_20
            data += Pene10_20
            data += Hit20_30
            data += Pene20_30
            data += Hit
            data += Pene
            data += Remark
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '標準貫入2
    Public Structure DetailStructure
        ''' <summary>
        ''' One entry of the variable-length penetration detail held in SPeneDetailStructure.Detail.
        ''' </summary>
        Public Hitnum As String
        Public Pene As String
        Public AmountPene As String
        Public Remark As String
        Public Sub initial()
            Hitnum = ""
            Pene = ""
            AmountPene = ""
            Remark = ""
        End Sub
        ''' <summary>
        ''' Tests the four strings. A detail placed in the parent list is also read directly by the
        ''' parent's DataExits.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Hitnum
            data += Pene
            data += AmountPene
            data += Remark
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '標準貫入２
    Public Structure SPeneDetailStructure
        ''' <summary>
        ''' Penetration record keyed by Depth with any number of DetailStructure entries.
        ''' </summary>
        Public Depth As String      '深度（ｍ）
        Public Detail As List(Of DetailStructure)
        ''' <summary>
        ''' Gives Detail a new empty list. Without this call, Detail is Nothing and DataExits throws
        ''' at Detail.Count.
        ''' </summary>
        Public Sub initial()
            Depth = ""
            Detail = New List(Of DetailStructure)
        End Sub
        ''' <summary>
        ''' Joins Depth and the four fields of each detail. The order (AmountPene first) differs
        ''' from the declaration order but has no effect, because only the total length is tested.
        ''' If Detail is empty, the result depends on Depth alone.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            For i = 0 To Detail.Count - 1
                data += Detail(i).AmountPene
                data += Detail(i).Hitnum
                data += Detail(i).Pene
                data += Detail(i).Remark
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ルジオン
    Public Structure RujionStructure
        ''' <summary>
        ''' Rujion test summary row: interval, management code and method, maximum and starting
        ''' pressure/filling pairs, a class and value, and a limiting pressure.
        ''' </summary>
        Public Num As String
        Public Upper_depth As String
        Public Lower_depth As String
        Public KanriCode As String
        Public KanriMothod As String
        Public MaxPressure As String
        Public MaxFilling As String
        Public StartPressure As String
        Public StartFilling As String
        Public Kubun As String
        Public Value As String
        Public LimitedPressure As String
        ''' <summary>
        ''' Resets all twelve fields. Every field is a plain string, so there is no list to
        ''' allocate.
        ''' </summary>
        Public Sub initial()
            Num = ""
            Upper_depth = ""
            Lower_depth = ""
            KanriCode = ""
            KanriMothod = ""
            MaxPressure = ""
            MaxFilling = ""
            StartPressure = ""
            StartFilling = ""
            Kubun = ""
            Value = ""
            LimitedPressure = ""
        End Sub
        ''' <summary>
        ''' Joins all twelve fields. Example: only Num = "1" gives data = "1", True, so a numbered
        ''' but otherwise empty row counts as existing.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Num
            data += Upper_depth
            data += Lower_depth
            data += KanriCode
            data += KanriMothod
            data += MaxPressure
            data += MaxFilling
            data += StartPressure
            data += StartFilling
            data += Kubun
            data += Value
            data += LimitedPressure
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ルジオンテスト詳細
    Public Structure RujionDetailStructure
        ''' <summary>
        ''' One pressure/filling step of a Rujion test. Nothing in this structure links its Num to
        ''' RujionStructure.Num.
        ''' </summary>
        Public Num As String
        Public Pressure As String
        Public Filling As String

        Public Sub initial()
            Num = ""
            Pressure = ""
            Filling = ""
        End Sub
        ''' <summary>
        ''' True when Num, Pressure or Filling has text.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Num
            data += Pressure
            data += Filling
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '密度
    Public Structure DensityStructure
        ''' <summary>
        ''' Depth-keyed row with density and consistency codes and their state descriptions.
        ''' </summary>
        Public Depth As String  '深度
        Public DensityCode As String
        Public DensityState As String
        Public ConsistencyCode As String
        Public ConsistencyState As String
        Public Sub initial()
            Depth = ""
            DensityCode = ""
            DensityState = ""
            ConsistencyCode = ""
            ConsistencyState = ""
        End Sub
        ''' <summary>
        ''' The two code/state pairs are tested together, so either pair alone makes the row count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += DensityCode
            data += DensityState
            data += ConsistencyCode
            data += ConsistencyState
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '構成物
    Public Structure KounanListStructure
        ''' <summary>
        ''' Code-list entry with a code, abbreviation Kigou, class Kubun and explanation text. The
        ''' same four-field shape is repeated below as separate types for core, crack, weathering
        ''' and alteration lists, so one list type cannot be stored in another type's List without
        ''' conversion.
        ''' </summary>
        Public Code As String   '記号
        Public Kigou As String  '略号
        Public Kubun As String  '区分
        Public Explain As String '説明
        Public Sub initial()
            Code = ""
            Kigou = ""
            Kubun = ""
            Explain = ""
        End Sub
        ''' <summary>
        ''' True when any of the four entry fields has text, including an explanation with no code.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            data += Kubun
            data += Explain
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Depth-keyed row holding one Kubun string. The same two-field shape is repeated below for
    ''' core, crack, weathering and alteration.
    ''' </summary>
    Public Structure KounanStructure
        Public Depth As String  '深度
        Public Kubun As String  '区分
        Public Sub initial()
            Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' True when Depth or Kubun is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'コアー状況
    Public Structure CoreKubunListStructure
        ''' <summary>
        ''' Core-condition list entry with the same four fields as the constituent list entry.
        ''' </summary>
        Public Code As String   '記号
        Public Kigou As String  '略号
        Public Kubun As String  '区分
        Public Explain As String '説明
        Public Sub initial()
            Code = ""
            Kigou = ""
            Kubun = ""
            Explain = ""
        End Sub
        ''' <summary>
        ''' Same four-field check as the other list entries.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            data += Kubun
            data += Explain
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Depth/class row for core condition.
    ''' </summary>
    Public Structure CoreKubunStructure
        Public Depth As String  '深度
        Public Kubun As String  '区分
        Public Sub initial()
            Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' Either field alone makes the row count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'ヒビワレ割
    Public Structure CrackKubunListStructure
        ''' <summary>
        ''' Crack list entry with the same four fields as the other list types.
        ''' </summary>
        Public Code As String   '記号
        Public Kigou As String  '略号
        Public Kubun As String  '区分
        Public Explain As String '説明
        Public Sub initial()
            Code = ""
            Kigou = ""
            Kubun = ""
            Explain = ""
        End Sub
        ''' <summary>
        ''' Returns False only when Code, Kigou, Kubun and Explain are all empty.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            data += Kubun
            data += Explain
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Depth/class row for cracks.
    ''' </summary>
    Public Structure CrackKubunStructure
        Public Depth As String  '深度
        Public Kubun As String  '区分
        Public Sub initial()
            Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' Either field alone makes the row count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '風化区分
    Public Structure WeatherKubunListStructure
        ''' <summary>
        ''' Weathering list entry with the same four fields.
        ''' </summary>
        Public Code As String   '記号
        Public Kigou As String  '略号
        Public Kubun As String  '区分
        Public Explain As String '説明
        Public Sub initial()
            Code = ""
            Kigou = ""
            Kubun = ""
            Explain = ""
        End Sub
        ''' <summary>
        ''' Same any-field test as the other list entries.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            data += Kubun
            data += Explain
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Depth/class row for weathering.
    ''' </summary>
    Public Structure WeatherKubunStructure
        Public Depth As String  '深度
        Public Kubun As String  '区分
        Public Sub initial()
            Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' Either field alone makes the row count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '変質区分
    Public Structure ChangeKubunListStructure
        ''' <summary>
        ''' Alteration list entry with the same four fields.
        ''' </summary>
        Public Code As String   '記号
        Public Kigou As String  '略号
        Public Kubun As String  '区分
        Public Explain As String '説明
        Public Sub initial()
            Code = ""
            Kigou = ""
            Kubun = ""
            Explain = ""
        End Sub
        ''' <summary>
        ''' Same any-field test as the other list entries.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            data += Kubun
            data += Explain
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Depth/class row for alteration.
    ''' </summary>
    Public Structure ChangeKubunStructure
        Public Depth As String  '深度
        Public Kubun As String  '区分
        Public Sub initial()
            Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' Either field alone makes the row count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Kubun
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '水平変位試験
    Public Structure HorizontalTestStructure
        ''' <summary>
        ''' Horizontal displacement test row: depth, test code, method, pattern, initial and yield
        ''' pressures, deformation coefficient and two elastic values.
        ''' </summary>
        Public Depth As String             '深度(m)
        Public Code As String              '試験記号
        Public Method As String
        Public Pattern As String
        Public StartPressure As String      '初期圧
        Public YieldPressure As String      '降伏圧
        Public Deformation_Co As String     '変形係数
        Public Secant_EL As String          '割線EL
        Public Sangential_EL As String      '接線EL
        Public Sub initial()
            Depth = ""
            Code = ""
            Method = ""
            Pattern = ""
            StartPressure = ""
            YieldPressure = ""
            Deformation_Co = ""
            Secant_EL = ""
            Sangential_EL = ""
        End Sub
        ''' <summary>
        ''' All nine fields are joined. The computed coefficients are kept as text, so a value such
        ''' as "-" counts as data.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Depth
            data += Code
            data += Method
            data += Pattern
            data += StartPressure
            data += YieldPressure
            data += Deformation_Co
            data += Secant_EL
            data += Sangential_EL
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '透水試験
    Public Structure HydraulicTestStructure
        ''' <summary>
        ''' Permeability test over a depth interval, with a test code, method and coefficient.
        ''' </summary>
        Public Upper_Depth As String       '深度_自
        Public Lower_Depth As String       '深度_至
        Public Code As String              '試験記号
        Public Method As String            '試験方法
        Public Hydraulic As String          '透水係数
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Code = ""
            Method = ""
            Hydraulic = ""
        End Sub
        ''' <summary>
        ''' True if any of the five fields has text, so an interval without a coefficient still
        ''' counts.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Code
            data += Method
            data += Hydraulic
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'Ｐ波試験
    Public Structure PWaveTestStructure
        ''' <summary>
        ''' P-wave test over an interval, with method and velocity.
        ''' </summary>
        Public Upper_Depth As String       '深度_自
        Public Lower_Depth As String       '深度_至
        Public Method As String            '試験方法
        Public Velocity As String          'Ｐ波伝播速度
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Method = ""
            Velocity = ""
        End Sub
        ''' <summary>
        ''' Joins the interval, method and velocity.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Method
            data += Velocity
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'Ｓ波試験
    Public Structure SWaveTestStructure
        ''' <summary>
        ''' Same shape as the P-wave record but a distinct type, so each is stored and tested
        ''' separately.
        ''' </summary>
        Public Upper_Depth As String       '深度_自
        Public Lower_Depth As String       '深度_至
        Public Method As String            '試験方法
        Public Velocity As String          'Ｓ波伝播速度
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Method = ""
            Velocity = ""
        End Sub
        ''' <summary>
        ''' Joins the interval, method and velocity, as the P-wave check does.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Method
            data += Velocity
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Test row that carries its own TestName, unlike the fixed test records above.
    ''' </summary>
    Public Structure AnotherTestStructure
        Public TestName As String
        Public Upper_Depth As String       '深度_自
        Public Lower_Depth As String       '深度_至
        Public TestResult As String            '試験方法

        Public Sub initial()
            TestName = ""
            Upper_Depth = ""
            Lower_Depth = ""
            TestResult = ""
        End Sub
        ''' <summary>
        ''' TestName alone is enough to return True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += TestName
            data += Upper_Depth
            data += Lower_Depth
            data += TestResult
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '試料採取
    Public Structure SamplingStructure
        ''' <summary>
        ''' Sampling record over an interval, with a sample number, code, method and a list of test
        ''' names.
        ''' </summary>
        Public Upper_Depth As String       '深度_自
        Public Lower_Depth As String       '深度_至
        Public SamplingNum As String        '試料採取№
        Public Code As String              'コード
        Public Method As String     '採取方法
        Public TestName As List(Of String)
        ''' <summary>
        ''' Creates the TestName list. DataExits loops over it, so skipping this makes that loop
        ''' throw.
        ''' </summary>
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            SamplingNum = ""
            Code = ""
            Method = ""
            TestName = New List(Of String)
        End Sub
        ''' <summary>
        ''' Joins the five strings and then every test name. Example: all strings empty and TestName
        ''' = {"", "X"} gives data = "X", True. A list containing only empty strings does not count.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += SamplingNum
            data += Code
            data += Method
            For i = 0 To TestName.Count - 1
                data += TestName(i)
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '地中材料試験
    Public Structure GroundMaterialStructure
        ''' <summary>
        ''' Lower depth with a sample symbol.
        ''' </summary>
        Public Lower_Depth As String       '深度_至
        Public Kigou As String             '試料記号
        Public Sub initial()
            Lower_Depth = ""
            Kigou = ""
        End Sub
        ''' <summary>
        ''' True when the lower depth or the symbol is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Kigou
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '地質区分
    Public Structure GeologicalStructure
        ''' <summary>
        ''' Geological unit over a depth interval, with a code and a name.
        ''' </summary>
        Public Upper_Depth As String        '深度_自
        Public Lower_Depth As String        '深度_至
        Public Code As String               '地層記号
        Public Name As String       '名称
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Code = ""
            Name = ""
        End Sub
        ''' <summary>
        ''' The blank line before the check has no effect; the four fields decide the result.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Code
            data += Name

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '地質区分Ｖ3
    Public Structure GeologicalV3_Structure
        ''' <summary>
        ''' Geological row with depths, a name and two pairs of travel times. The Meta_ pair carries
        ''' the same labels as the plain pair but is stored separately.
        ''' </summary>
        Public Upper_Depth As String        '深度_自
        Public Lower_Depth As String        '深度_至
        Public Name As String       '名称
        Public Upper_Time As String        '走時_自
        Public Lower_Time As String        '走時_至
        Public Meta_Upper_Time As String        '走時_自
        Public Meta_Lower_Time As String        '走時_至
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Name = ""
            Upper_Time = ""
            Lower_Time = ""
            Meta_Upper_Time = ""
            Meta_Lower_Time = ""
        End Sub
        ''' <summary>
        ''' All seven fields count, so travel times alone make the row present.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Name
            data += Upper_Time
            data += Lower_Time
            data += Meta_Upper_Time
            data += Meta_Lower_Time

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Interval with a name only; it has no code field, unlike GeologicalStructure.
    ''' </summary>
    Public Structure StratumStructure
        Public Upper_Depth As String        '深度_自
        Public Lower_Depth As String        '深度_至
        Public Name As String       '名称
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Name = ""
        End Sub
        ''' <summary>
        ''' True when either depth or the name is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Name

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '地下水位
    Public Structure WaterLevelStructure
        ''' <summary>
        ''' Groundwater level entry with a day, drilling state code, situation, level, level symbol
        ''' and remark.
        ''' </summary>
        Public Day As String                '月日
        Public EarthworkCode As String      '掘削開始時【掘削状況】
        Public Situation As String          '掘削開始時【地下水位状況】
        Public WaterLevel As String         '掘削開始時【地下水位】
        Public WaterLevelCode As String     '観測後tの【地下水位記号】
        Public Remark As String             '備考
        Public Sub initial()
            Day = ""
            EarthworkCode = ""
            Situation = ""
            WaterLevel = ""
            WaterLevelCode = ""
            Remark = ""
        End Sub
        ''' <summary>
        ''' Any of the six fields makes the entry count, including a Day with nothing else.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Day
            data += EarthworkCode
            data += Situation
            data += WaterLevel
            data += WaterLevelCode
            data += Remark
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '掘削状況
    Public Structure EarthworkStructure
        ''' <summary>
        ''' Drilling progress for a day. Depth is labelled as the start depth and Lower_Depth as the
        ''' end depth.
        ''' </summary>
        Public Day As String        '月日
        Public Depth As String      '深度_自
        Public Lower_Depth As String      '深度_至
        Public Sub initial()
            Day = ""
            Depth = ""
            Lower_Depth = ""
        End Sub
        ''' <summary>
        ''' True when Day or either depth is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Day
            data += Depth
            data += Lower_Depth
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '孔壁保護工
    Public Structure PoreWallStructure
        ''' <summary>
        ''' Borehole wall protection up to a lower depth, with hole size, type, method and a stop
        ''' reason.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public PoreSize As String    '孔径(mm)
        Public Code As String   '保護工種別
        Public Method As String     '保護工維持方法
        Public Reason As String     '中止理由
        Public Sub initial()
            Lower_Depth = ""
            PoreSize = ""
            Code = ""
            Method = ""
            Reason = ""
        End Sub
        ''' <summary>
        ''' Joins all five fields. A stop reason alone counts.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += PoreSize
            data += Code
            data += Method
            data += Reason
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '掘進速度Vp
    Public Structure DiggingVelocityStructure
        ''' <summary>
        ''' Drilling speed up to a lower depth.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public Velocity As String        '掘進速度
        ''' <summary>
        ''' Clears both fields. The blank line inside changes nothing.
        ''' </summary>
        Public Sub initial()
            Lower_Depth = ""
            Velocity = ""

        End Sub
        ''' <summary>
        ''' True when the depth or the speed has text.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Velocity
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'コアチューブ
    Public Structure CoreTubeStructure
        ''' <summary>
        ''' Core tube and bit names in use up to a lower depth.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public CoreTubeName As String    'コアチューブ名称
        Public BitName As String        'ビット名称
        Public Sub initial()
            Lower_Depth = ""
            CoreTubeName = ""
            BitName = ""
        End Sub
        ''' <summary>
        ''' Joins the depth and both names.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += CoreTubeName
            data += BitName
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '給圧
    Public Structure SupplyPressureStructure
        ''' <summary>
        ''' Feed pressure up to a lower depth.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public SupplyPressure As String    '給圧
        Public Sub initial()
            Lower_Depth = ""
            SupplyPressure = ""
        End Sub
        ''' <summary>
        ''' True when either field is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += SupplyPressure
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '回転
    Public Structure RevolutionStructure
        ''' <summary>
        ''' Rotation up to a lower depth. The field has the same name as its label, not the
        ''' structure's name.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public Revolution As String    '回転
        Public Sub initial()
            Lower_Depth = ""
            Revolution = ""
        End Sub
        ''' <summary>
        ''' True when either field is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Revolution
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '送水
    Public Structure CarryWaterStructure
        ''' <summary>
        ''' Water circulation up to a lower depth: water pressure, supply and drainage volumes,
        ''' colour code and type.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public WaterPressure As String     '水圧(MPa)
        Public CarryWater As String        '送水量(l/min)
        Public Drainage As String       '排水量(l/min)
        Public Code As String   '色
        Public Type As String       '種類
        Public Sub initial()
            Lower_Depth = ""
            WaterPressure = ""
            CarryWater = ""
            Drainage = ""
            Code = ""
            Type = ""
        End Sub
        ''' <summary>
        ''' Any of the six fields makes the row count. Zero volumes entered as "0" still count as
        ''' text.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += WaterPressure
            data += CarryWater
            data += Drainage
            data += Code
            data += Type
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '断層区分
    Public Structure FaultKubunStructure
        ''' <summary>
        ''' Fault interval with a property code, property text and remark.
        ''' </summary>
        Public Upper_Depth As String     '深度_自
        Public Lower_Depth As String      '深度_至
        Public AspectCode As String    '性状記号
        Public Aspect As String    '性状
        Public Remark As String     '備考
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            AspectCode = ""
            Aspect = ""
            Remark = ""
        End Sub
        ''' <summary>
        ''' Joins the five fields. The blank line before the check has no effect.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += AspectCode
            data += Aspect
            data += Remark

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'コア回収率
    Public Structure CoreRecoveryStructure
        ''' <summary>
        ''' Core recovery up to a lower depth, kept as text with no range check.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public Recovery As String    '回収率
        Public Sub initial()
            Lower_Depth = ""
            Recovery = ""
        End Sub
        ''' <summary>
        ''' True when the depth or the recovery value is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Recovery
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '最大コア長
    Public Structure MaxCoreLengthStructure
        ''' <summary>
        ''' Longest core piece up to a lower depth.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public CoreLength As String    '最大コア長
        Public Sub initial()
            Lower_Depth = ""
            CoreLength = ""
        End Sub
        ''' <summary>
        ''' True when either field is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += CoreLength
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'RQD
    Public Structure RQDStructure
        ''' <summary>
        ''' The field RQD has the same name as the value it holds. Inside the structure, RQD refers
        ''' to this field.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public RQD As String    'RQD
        Public Sub initial()
            Lower_Depth = ""
            RQD = ""
        End Sub
        ''' <summary>
        ''' Joins the depth and the RQD value.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += RQD
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    'コールデータ
    Public Structure CallStructure
        ''' <summary>
        ''' Code entry with a symbol and a list of explanation lines.
        ''' </summary>
        Public Code As String
        Public Kigou As String
        Public Explain As List(Of String)
        ''' <summary>
        ''' Creates the Explain list. Both this DataExits and RockGradeListStructure.DataExits loop
        ''' over it, so an entry that skips initial makes either check throw.
        ''' </summary>
        Public Sub initial()
            Code = ""
            Kigou = ""
            Explain = New List(Of String)
        End Sub
        ''' <summary>
        ''' Joins Code, Kigou and every explanation line. Example: empty code and symbol with
        ''' Explain = {"a"} gives "a", True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Code
            data += Kigou
            For i = 0 To Explain.Count - 1
                data += Explain(i)
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '岩級区分
    Public Structure RockGradeListStructure
        ''' <summary>
        ''' Rock grade list with item headings in Koumoku and entries in CallData.
        ''' </summary>
        Public Koumoku As List(Of String)
        Public CallData As List(Of CallStructure)
        ''' <summary>
        ''' Creates both lists. Each CallStructure added to CallData needs its own initial call as
        ''' well.
        ''' </summary>
        Public Sub initial()
            Koumoku = New List(Of String)
            CallData = New List(Of CallStructure)
        End Sub
        ''' <summary>
        ''' Reads Koumoku first, then each CallData entry's code, symbol and nested explanation
        ''' lines. Any single non-empty string among them returns True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            For i = 0 To Koumoku.Count - 1
                data += Koumoku(i)
            Next
            ' CallData(i) returns a copy of the entry, but Explain is the same list, so the inner
            ' loop reads the current lines.
            For i = 0 To CallData.Count - 1
                data += CallData(i).Code
                data += CallData(i).Kigou
                For ii = 0 To CallData(i).Explain.Count - 1
                    data += CallData(i).Explain(ii)
                Next
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '岩級区分
    Public Structure RockGradeStructure
        ''' <summary>
        ''' Rock grade class up to a lower depth.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public Kubun As String       '区分
        Public Sub initial()
            Lower_Depth = ""
            Kubun = ""
        End Sub
        ''' <summary>
        ''' True when either field is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Kubun

            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '孔内検層
    Public Structure PoreCanalStructure
        ''' <summary>
        ''' Borehole logging entry up to a lower depth, with a code and remark.
        ''' </summary>
        Public Lower_Depth As String      '深度_至
        Public Code As String       '記号
        Public Remark As String     '備考
        Public Sub initial()
            Lower_Depth = ""
            Code = ""
            Remark = ""
        End Sub
        ''' <summary>
        ''' Joins the depth, code and remark.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Lower_Depth
            data += Code
            data += Remark
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '測定区間
    Public Structure MeasurementStructure
        ''' <summary>
        ''' Measurement interval with a type and remark.
        ''' </summary>
        Public Upper_Depth As String     '深_▲自
        Public Lower_Depth As String     '深_▲至
        Public Type As String       '種別
        Public Remark As String     '備考

        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Type = ""
            Remark = ""
        End Sub

        ''' <summary>
        ''' True if any of the four fields has text.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Type
            data += Remark
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    '比抵抗検層
    Public Structure GWaterLoggingStructure
        ''' <summary>
        ''' Resistivity logging run header: number, interval, excavation depth, water level, code, a
        ''' concentration value, and a list of times.
        ''' </summary>
        Public No As String         '№
        Public Upper_Depth As String     '深_▲自
        Public Lower_Depth As String       '深_▲至
        Public EarthworkDepth As String       '掘込深度
        Public WaterLevel As String       '地下水位
        Public Code As String       '記号
        Public Concentration As String       '浸食度
        Public Times As List(Of String)
        ''' <summary>
        ''' Creates Times. DataExits loops over it, so this call is needed first.
        ''' </summary>
        Public Sub initial()
            No = ""
            Upper_Depth = ""
            Lower_Depth = ""
            EarthworkDepth = ""
            WaterLevel = ""
            Code = ""
            Concentration = ""
            Times = New List(Of String)
        End Sub
        ''' <summary>
        ''' Joins the seven strings and then each time. Times holding only "" entries adds nothing
        ''' to the length.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += No
            data += Upper_Depth
            data += Lower_Depth
            data += EarthworkDepth
            data += WaterLevel
            data += Code
            data += Concentration
            For i = 0 To Times.Count - 1
                data += Times(i)
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Readings at one depth for a numbered run, with any number of resistance values. Nothing here
    ''' links No to GWaterLoggingStructure.No.
    ''' </summary>
    Public Structure GWaterLoggingDetailStructure
        Public No As String         '№
        Public Depth As String     '深_▲自
        Public ResistanceValues As List(Of String)
        ''' <summary>
        ''' Creates ResistanceValues so the loop in DataExits has a list to read.
        ''' </summary>
        Public Sub initial()
            No = ""
            Depth = ""
            ResistanceValues = New List(Of String)
        End Sub
        ''' <summary>
        ''' Example: No and Depth empty with ResistanceValues = {"12"} gives "12", length 2, True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += No
            data += Depth
            For i = 0 To ResistanceValues.Count - 1
                data += ResistanceValues(i)
            Next
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Result text over an interval of the logging run.
    ''' </summary>
    Public Structure GWaterLoggingResultStructure
        Public Upper_Depth As String     '深_▲自
        Public Lower_Depth As String     '深_▲至
        Public Result As String     '結果
        Public Sub initial()
            Upper_Depth = ""
            Lower_Depth = ""
            Result = ""
        End Sub
        ''' <summary>
        ''' True when either depth or the result text is filled.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Upper_Depth
            data += Lower_Depth
            data += Result
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' Titled free-text remark over a depth interval. Title and Content are tested the same way as
    ''' the depths.
    ''' </summary>
    Public Structure RemarkStructure
        Public Title As String     'タイトル
        Public Upper_Depth As String     '深_▲自
        Public Lower_Depth As String     '深_▲至
        Public Content As String     '内容
        Public Sub initial()
            Title = ""
            Upper_Depth = ""
            Lower_Depth = ""
            Content = ""
        End Sub
        ''' <summary>
        ''' Joins all four fields. A title with no content still returns True.
        ''' </summary>
        Public Function DataExits() As Boolean
            Dim data As String = ""
            data += Title
            data += Upper_Depth
            data += Lower_Depth
            data += Content
            If data.Length > 0 Then
                Return True
            End If
            Return False
        End Function
    End Structure
End Namespace
