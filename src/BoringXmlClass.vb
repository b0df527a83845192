Imports System.Xml

Namespace DailyReport
''' <summary>
''' Holds one borehole exchange file in memory. LoadXml fills the public fields, Save writes them
''' back as version 2.10 or 3.00 depending on DTD, and CheckUndefineTag lists element paths that the
''' tag list for that version does not contain. Single-record groups are fields of their own type.
''' Repeating groups are lists in document order.
''' </summary>
Public Class BoringXMLClass
    ''' <summary>
    ''' Expected element paths for 2.10, filled once in the constructor from a CSV file and compared
    ''' with the paths ListNodeTag builds.
    ''' </summary>
    ReadOnly TagList210 As New List(Of String)
    ''' <summary>
    ''' Expected element paths for 3.00, filled in the constructor from the second CSV path.
    ''' CheckUndefineTag compares against this list only when the root's DTD_version is 3.00.
    ''' </summary>
    ReadOnly TagList300 As New List(Of String)

    ''' <summary>
    ''' Element paths from the last loaded file that are not in the tag list for its version, one
    ''' entry per occurrence.
    ''' </summary>
    Public UnDefineTag As New List(Of String)
    ''' <summary>
    ''' version, encode and DocName are set only when LoadXmlheader accepts a file.
    ''' </summary>
    Private version As String
    ''' <summary>
    ''' Holds the encoding name exactly as the declaration spelled it, not the lower-cased form used
    ''' for the check, so "SHIFT_JIS" stays upper case here.
    ''' </summary>
    Private encode As String
    ''' <summary>
    ''' Can only ever hold ボーリング情報 once set, because LoadXmlheader returns -2 for any other DOCTYPE
    ''' name before it assigns this field.
    ''' </summary>
    Private DocName As String
    ''' <summary>
    ''' Selects which version-specific lists LoadXml fills and which form Save writes. Save refuses
    ''' to write while it is None.
    ''' </summary>
    Public DTD As DTDVesion
    ''' <summary>
    ''' Holds the 適用規格 texts from 基礎情報. LoadXml fills it only for 3.00 files, and Save writes 基礎情報
    ''' only for 3.00.
    ''' </summary>
    Public BaseInfo As BaseInfoStructure
    Public SurveyBaseData As SurveyBaseStructure
    ''' <summary>
    ''' Degrees, minutes and seconds of longitude and latitude are separate text fields. Nothing
    ''' here parses them or checks their range, so any text loads and saves back as it was.
    ''' </summary>
    Public KeidoidoData As KeidoidoStructure
    ''' <summary>
    ''' One entry per ローカル座標 element found anywhere in the file. Save writes them inside 標題情報,
    ''' between 経度緯度情報 and 調査位置.
    ''' </summary>
    Public LocalData As List(Of LocalStructure)
    Public SurveyData As SurveyStructure
    Public OrderData As OrderStructure
    Public SurveyPeriodData As SurvayPeriodStructure
    Public SurvayCompanyData As SurvayCompanyStructure
    Public BoringBaseData As BoringBaseStructure
    Public TestBoringData As TestBoringStructure
    Public EngineData As EngineStructure
    Public HammerData As HammerStructure
    Public NValueRecordData As NValueRecordStructure
    Public PumpData As PumpStructure
    Public YaguraData As YaguraStructure
    ''' <summary>
    ''' Used only when DTD is 2.10. LoadXml fills it only for 2.10, and Save and DoshitsudataExists
    ''' look at it only for 2.10.
    ''' </summary>
    Public Doshitsudata As List(Of DoshitsuStructure)
    ''' <summary>
    ''' Used only when DTD is 3.00. Each record holds a list of groups, and each group holds a list
    ''' of codes, which mirrors the three element levels in the file.
    ''' </summary>
    Public GansekiData As List(Of GansekiStructure)
    Public Shikityoudata As List(Of ShikityouStructure)
    Public Observationdata As List(Of ObservationStructure)
    Public ObservationLinedata As List(Of ObservationLineStructure)
    ''' <summary>
    ''' The summary records and the per-blow details in SPeneDetaildata are separate lists. Nothing
    ''' in this class pairs a summary with its details except the depth values each one carries.
    ''' </summary>
    Public StandardPenetrationdata As List(Of StandardPenetrationStructure)
    Public SPeneDetaildata As List(Of SPeneDetailStructure)
    ''' <summary>
    ''' The test records and the detail rows in RujionDetaildata share a test number field. The
    ''' class keeps them in separate lists and does not match them up.
    ''' </summary>
    Public Rujiondata As List(Of RujionStructure)
    Public RujionDetaildata As List(Of RujionDetailStructure)
    Public Densitydata As List(Of DensityStructure)
    Public KounanListdata As List(Of KounanListStructure)
    Public Kounandata As List(Of KounanStructure)
    Public CoreKubunListdata As List(Of CoreKubunListStructure)
    Public CoreKubundata As List(Of CoreKubunStructure)
    Public CrackKubunListdata As List(Of CrackKubunListStructure)
    Public CrackKubundata As List(Of CrackKubunStructure)
    Public WeatherKubunListdata As List(Of WeatherKubunListStructure)
    Public WeatherKubundata As List(Of WeatherKubunStructure)
    Public ChangeKubunListdata As List(Of ChangeKubunListStructure)
    Public ChangeKubundata As List(Of ChangeKubunStructure)
    Public HorizontalTestdata As List(Of HorizontalTestStructure)
    Public HydraulicTestdata As List(Of HydraulicTestStructure)
    Public PWaveTestdata As List(Of PWaveTestStructure)
    Public SWaveTestdata As List(Of SWaveTestStructure)
    Public AnotherTestdata As List(Of AnotherTestStructure)
    Public Samplingdata As List(Of SamplingStructure)
    Public GroundMaterialdata As List(Of GroundMaterialStructure)
    ''' <summary>
    ''' The 2.10 form of 地質時代. GeologicalV3_data holds the 3.00 form, and DTD decides which of the
    ''' two is read and written.
    ''' </summary>
    Public Geologicaldata As List(Of GeologicalStructure)
    Public GeologicalV3_data As List(Of GeologicalV3_Structure)
    Public Stratumdata As List(Of StratumStructure)
    Public WaterLeveldata As List(Of WaterLevelStructure)
    Public Earthworkdata As List(Of EarthworkStructure)
    Public PoreWalldata As List(Of PoreWallStructure)
    Public DiggingVelocitydata As List(Of DiggingVelocityStructure)
    Public CoreTubedata As List(Of CoreTubeStructure)
    Public SupplyPressuredata As List(Of SupplyPressureStructure)
    Public Revolutiondata As List(Of RevolutionStructure)
    Public CarryWaterdata As List(Of CarryWaterStructure)
    Public FaultKubundata As List(Of FaultKubunStructure)
    Public CoreRecoverydata As List(Of CoreRecoveryStructure)
    Public MaxCoreLengthdata As List(Of MaxCoreLengthStructure)
    Public RQDdata As List(Of RQDStructure)
    Public RockGradeListdata As List(Of RockGradeListStructure)
    Public RockGradedata As List(Of RockGradeStructure)
    Public PoreCanaldata As List(Of PoreCanalStructure)
    Public Measurementdata As List(Of MeasurementStructure)
    Public GWaterLoggingdata As List(Of GWaterLoggingStructure)
    Public GWaterLoggingDetaildata As List(Of GWaterLoggingDetailStructure)
    Public GWaterLoggingResultdata As List(Of GWaterLoggingResultStructure)
    ''' <summary>
    ''' Filled only from elements named exactly 備考, not from the many fields whose names end in _備考.
    ''' </summary>
    Public Remarkdata As List(Of RemarkStructure)
    ''' <summary>
    ''' Raw inner markup of each フリー情報 element, kept as text and written back unchanged.
    ''' </summary>
    Public Freedata As List(Of String)
    ''' <summary>
    ''' Both tag list paths are optional. A path that is empty or names no file leaves that
    ''' version's tag list empty. CheckUndefineTag then reports every element of such a file as
    ''' undefined. ver210TagCheckReady and ver300TagCheckReady tell callers which lists were loaded.
    ''' </summary>
    Public Sub New(Optional ByVal ver210tagpath As String = "", Optional ByVal ver300tagpath As String = "")
        ' Same reset as DataClear, except that the lists are created here rather than cleared,
        ' because list fields declared without New are Nothing until this point.
        version = ""
        encode = ""
        DocName = ""
        DTD = DTDVesion.None
        ' initial() gives each single-record group its starting values. LoadXml overwrites a
        ' group's fields only when it finds that group, so a missing group keeps these values.
        BaseInfo.initial()
        SurveyBaseData.initial()
        KeidoidoData.initial()
        ' DataClear clears these same list objects later instead of making new ones, so a caller
        ' that holds a reference to one of them keeps seeing current contents.
        LocalData = New List(Of LocalStructure)
        SurveyData.initial()
        OrderData.initial()
        SurveyPeriodData.initial()
        SurvayCompanyData.initial()
        BoringBaseData.initial()
        TestBoringData.initial()
        EngineData.initial()
        HammerData.initial()
        NValueRecordData.initial()
        PumpData.initial()
        YaguraData.initial()
        Doshitsudata = New List(Of DoshitsuStructure)
        GansekiData = New List(Of GansekiStructure)
        Shikityoudata = New List(Of ShikityouStructure)
        Observationdata = New List(Of ObservationStructure)
        ObservationLinedata = New List(Of ObservationLineStructure)
        StandardPenetrationdata = New List(Of StandardPenetrationStructure)
        SPeneDetaildata = New List(Of SPeneDetailStructure)
        Rujiondata = New List(Of RujionStructure)
        RujionDetaildata = New List(Of RujionDetailStructure)
        Densitydata = New List(Of DensityStructure)
        KounanListdata = New List(Of KounanListStructure)
        Kounandata = New List(Of KounanStructure)
        CoreKubunListdata = New List(Of CoreKubunListStructure)
        CoreKubundata = New List(Of CoreKubunStructure)
        CrackKubunListdata = New List(Of CrackKubunListStructure)
        CrackKubundata = New List(Of CrackKubunStructure)
        WeatherKubunListdata = New List(Of WeatherKubunListStructure)
        WeatherKubundata = New List(Of WeatherKubunStructure)
        ChangeKubunListdata = New List(Of ChangeKubunListStructure)
        ChangeKubundata = New List(Of ChangeKubunStructure)
        HorizontalTestdata = New List(Of HorizontalTestStructure)
        HydraulicTestdata = New List(Of HydraulicTestStructure)
        PWaveTestdata = New List(Of PWaveTestStructure)
        SWaveTestdata = New List(Of SWaveTestStructure)
        AnotherTestdata = New List(Of AnotherTestStructure)
        Samplingdata = New List(Of SamplingStructure)
        GroundMaterialdata = New List(Of GroundMaterialStructure)
        Geologicaldata = New List(Of GeologicalStructure)
        GeologicalV3_data = New List(Of GeologicalV3_Structure)
        Stratumdata = New List(Of StratumStructure)
        WaterLeveldata = New List(Of WaterLevelStructure)
        Earthworkdata = New List(Of EarthworkStructure)
        PoreWalldata = New List(Of PoreWallStructure)
        DiggingVelocitydata = New List(Of DiggingVelocityStructure)
        CoreTubedata = New List(Of CoreTubeStructure)
        SupplyPressuredata = New List(Of SupplyPressureStructure)
        Revolutiondata = New List(Of RevolutionStructure)
        CarryWaterdata = New List(Of CarryWaterStructure)
        FaultKubundata = New List(Of FaultKubunStructure)
        CoreRecoverydata = New List(Of CoreRecoveryStructure)
        MaxCoreLengthdata = New List(Of MaxCoreLengthStructure)
        RQDdata = New List(Of RQDStructure)
        RockGradeListdata = New List(Of RockGradeListStructure)
        RockGradedata = New List(Of RockGradeStructure)
        PoreCanaldata = New List(Of PoreCanalStructure)
        Measurementdata = New List(Of MeasurementStructure)
        GWaterLoggingdata = New List(Of GWaterLoggingStructure)
        GWaterLoggingDetaildata = New List(Of GWaterLoggingDetailStructure)
        GWaterLoggingResultdata = New List(Of GWaterLoggingResultStructure)
        Remarkdata = New List(Of RemarkStructure)
        Freedata = New List(Of String)
        ' File.Exists returns False for an empty path, so either optional argument can be left out
        ' without raising an exception.
        If IO.File.Exists(ver210tagpath) Then
            ' The Boolean result of ReadTagList is not used here. Callers learn whether a list
            ' loaded through ver210TagCheckReady.
            ReadTagList(ver210tagpath, TagList210)
        End If
        ' The two lists load independently, so a 3.00 list can be present while the 2.10 list
        ' stays empty, or the other way round.
        If IO.File.Exists(ver300tagpath) Then
            ReadTagList(ver300tagpath, TagList300)
        End If
    End Sub
    ''' <summary>
    ''' Resets all loaded data and UnDefineTag, and sets DTD back to None. The tag lists read in the
    ''' constructor are kept.
    ''' </summary>
    Public Sub DataClear()
        ' The private header strings are emptied as well, so after a rejected header they do not
        ' describe a file that is no longer held.
        version = ""
        encode = ""
        DocName = ""
        ' With DTD at None, Save returns False, and the Exists checks for the version-specific
        ' lists (soil and rock classification, 地質時代) return False.
        DTD = DTDVesion.None
        BaseInfo.initial()
        SurveyBaseData.initial()
        KeidoidoData.initial()
        ' Clear empties each list in place, so every reference a caller holds to one of these
        ' lists sees it empty afterwards.
        LocalData.Clear()
        SurveyData.initial()
        OrderData.initial()
        SurveyPeriodData.initial()
        SurvayCompanyData.initial()
        BoringBaseData.initial()
        TestBoringData.initial()
        EngineData.initial()
        HammerData.initial()
        NValueRecordData.initial()
        PumpData.initial()
        YaguraData.initial()
        LocalData.Clear()
        Doshitsudata.Clear()
        GansekiData.Clear()
        Shikityoudata.Clear()
        Observationdata.Clear()
        ObservationLinedata.Clear()
        StandardPenetrationdata.Clear()
        SPeneDetaildata.Clear()
        Rujiondata.Clear()
        RujionDetaildata.Clear()
        Densitydata.Clear()
        KounanListdata.Clear()
        Kounandata.Clear()
        CoreKubunListdata.Clear()
        CoreKubundata.Clear()
        CrackKubunListdata.Clear()
        CrackKubundata.Clear()
        WeatherKubunListdata.Clear()
        WeatherKubundata.Clear()
        ChangeKubunListdata.Clear()
        ChangeKubundata.Clear()
        HorizontalTestdata.Clear()
        HydraulicTestdata.Clear()
        PWaveTestdata.Clear()
        SWaveTestdata.Clear()
        AnotherTestdata.Clear()
        Samplingdata.Clear()
        GroundMaterialdata.Clear()
        Geologicaldata.Clear()
        GeologicalV3_data.Clear()
        Stratumdata.Clear()
        WaterLeveldata.Clear()
        Earthworkdata.Clear()
        PoreWalldata.Clear()
        DiggingVelocitydata.Clear()
        CoreTubedata.Clear()
        SupplyPressuredata.Clear()
        Revolutiondata.Clear()
        CarryWaterdata.Clear()
        FaultKubundata.Clear()
        CoreRecoverydata.Clear()
        MaxCoreLengthdata.Clear()
        RQDdata.Clear()
        RockGradeListdata.Clear()
        RockGradedata.Clear()
        PoreCanaldata.Clear()
        Measurementdata.Clear()
        GWaterLoggingdata.Clear()
        GWaterLoggingDetaildata.Clear()
        GWaterLoggingResultdata.Clear()
        Remarkdata.Clear()
        Freedata.Clear()
        ' UnDefineTag is reset here as well as in CheckUndefineTag, because LoadXml calls
        ' DataClear first. A load that fails before the tag check therefore leaves UnDefineTag
        ' empty rather than holding the previous file's results.
        UnDefineTag.Clear()
    End Sub
    ''' <summary>
    ''' Checks only the XML declaration and the DOCTYPE, before the whole document is parsed.
    ''' Returns 1 when both match. Returns 0 when the file cannot be opened or read. Returns -1 for
    ''' an XML version other than 1.0 or an encoding other than Shift_JIS. Returns -2 for a DOCTYPE
    ''' name other than ボーリング情報. Returns -3 for a system identifier other than BED0210.DTD or
    ''' BED0300.DTD.
    ''' </summary>
    Private Function LoadXmlheader(ByVal fpath As String) As Integer
        ' The locals start empty. A missing declaration or DOCTYPE then reaches the comparisons
        ' below as an empty string and fails them, instead of leaving Nothing.
        Dim xmlVersion As String = ""
        Dim Encoding As String = ""
        Dim DtdName As String = ""
        Dim DtdFileName As String = ""

        ' DtdProcessing.Parse is needed because the default reader settings reject any DOCTYPE.
        ' With XmlResolver set to Nothing, the named DTD file is never opened, so it need not
        ' exist next to the XML file.
        Dim settings As New XmlReaderSettings
        '有効にする
        settings.DtdProcessing = DtdProcessing.Parse
        '外部接続無効
        settings.XmlResolver = Nothing
        ' The Try covers both creating the reader and the read loop. Create fails for a missing
        ' file or a bad path, and Read fails on malformed markup. Both end with 0.
        Try
            'XmlReaderオブジェクトを作成する
            Using reader As XmlReader = XmlReader.Create(fpath, settings)
            ' Counts the declaration and the DOCTYPE. Each occurs at most once before the root
            ' element, so 2 means both have been seen and reading can stop early.
            Dim cout As Integer = 0
            'XMLをすべて読み込む
            Do While reader.Read()
                ' The declaration, when present, is the first node Read returns, so it is counted
                ' before the DOCTYPE.
                If reader.NodeType = XmlNodeType.XmlDeclaration Then
                    cout += 1
                    ' Exactly two attributes are expected: version, then encoding. A declaration
                    ' that omits encoding or adds standalone leaves both values empty, and the
                    ' result is then -1.
                    If reader.AttributeCount = 2 Then
                        ' Moving onto an attribute is what makes Value return the attribute text
                        ' and not the node value. The XML grammar puts version first and encoding
                        ' second, so the two reads take them in that order.
                        reader.MoveToFirstAttribute()
                        xmlVersion = reader.Value
                        reader.MoveToNextAttribute()
                        Encoding = reader.Value
                    End If
                End If
                ' DocumentType is reported after the declaration and before the root element. Any
                ' element met first means the DOCTYPE is absent.
                If reader.NodeType = XmlNodeType.DocumentType Then
                    cout += 1
                    'Dtd名称の読み込み
                    DtdName = reader.LocalName
                    ' For a DOCTYPE the reader exposes PUBLIC and SYSTEM as attributes. Only a
                    ' lone SYSTEM identifier is taken. If a PUBLIC identifier is also present, the
                    ' count is 2, the file name stays empty and the result is -3.
                    If reader.AttributeCount = 1 Then
                        ' When only SYSTEM is present, its Value is the system identifier exactly
                        ' as written, path included. The -3 check below compares that string.
                        reader.MoveToFirstAttribute()
                        DtdFileName = reader.Value
                    End If
                End If
                ' If either node is missing, the loop runs to the end of the document and the
                ' checks below fail on the empty value.
                If cout = 2 Then
                    ' Exit Do leaves the loop while still inside Using, so the reader is disposed
                    ' without reading the rest of the document. A large file is not read in full
                    ' just to check its header.
                    Exit Do
                End If
            Loop
            End Using
        Catch ex As Exception
            ' Any failure while opening or reading gives 0, including malformed markup met before
            ' both nodes are seen.
            Return 0
        End Try
        ' The comparison is exact. "1.1" gives -1, and so does an empty value left by a missing
        ' declaration or by one with other than two attributes.
        If xmlVersion <> "1.0" Then
            Return -1
        End If
        ' The comparison ignores case, so "Shift_JIS" and "SHIFT_JIS" both pass. Other spellings
        ' such as "sjis" give -1.
        If Encoding.ToLowerInvariant <> "shift_jis" Then
            ' Reached only after the version passed, so -1 from here always means an encoding
            ' problem. A missing encoding attribute leaves an empty string, which also gives -1.
            Return -1
        End If
        ' The comparison is exact and case matters. A file with no DOCTYPE has an empty name here
        ' and gives -2, provided the version and encoding checks have already passed.
        If DtdName <> "ボーリング情報" Then
            Return -2
        End If
        ' Each comparison groups as (name = file) = False, so the result is -3 only when the
        ' upper-cased name matches neither file. The name must be bare: "dtd/BED0210.DTD" fails.
        If DtdFileName.ToUpper = "BED0210.DTD" = False And DtdFileName.ToUpper = "BED0300.DTD" = False Then
            ' Example: "bed0300.dtd" upper-cases to BED0300.DTD and passes. "BED0300.DTD " with a
            ' trailing space, or "./BED0300.DTD", matches neither name and gives -3.
            Return -3
        End If
        ' The fields change only after every check has passed.
        version = xmlVersion
        encode = Encoding
        DocName = DtdName

        ' 1 is the only success value. LoadXml treats every other value as a reason to stop before
        ' parsing the whole document.
        Return 1
    End Function
    ''' <summary>
    ''' Replaces all held data with the contents of fpath. Returns 1 on success, or 0, -1, -2 or -3
    ''' as from LoadXmlheader. Also returns -2 when the root element is not ボーリング情報 or when 標題情報 is
    ''' not present exactly once. Returns -3 when the version attribute is missing or is not 2.10 or
    ''' 3.00, and 0 on any parse or read error. Past the header check, data read before the failing
    ''' step stays in the fields, and DTD keeps the version it found.
    ''' </summary>
    Public Function LoadXml(ByVal fpath As String) As Integer
        ' XmlDocument loads the whole file into memory. Every lookup below runs against that tree,
        ' not against the file.
        Dim xdoc As New XmlDocument
        Dim ret As Integer = 0
        ' i walks the matched group elements, n walks the second nesting level, and d walks the
        ' third. They are reused in each loop below.
        Dim i, n, d As Integer
        ' Each GetElementsByTagName result replaces the one before, so dataitem always refers to
        ' the group currently being read.
        Dim dataitem As XmlNodeList
        Dim layer2 As XmlNodeList
        Dim layer3 As XmlNodeList
        ' Cleared first, so a rejected header leaves an empty object rather than the previous
        ' file's data. DTD goes back to None, so Save refuses to write until a load succeeds.
        DataClear()
        ' The reader-based check runs before the full parse, so a file with a wrong header is
        ' rejected without building the whole tree.
        ret = LoadXmlheader(fpath)
        ' The header result goes straight back to the caller, so 0, -1, -2 and -3 from
        ' LoadXmlheader reach the caller unchanged.
        If ret <> 1 Then
            Return ret
        End If
        '外部接続無効
        xdoc.XmlResolver = Nothing

        ' The resolver is Nothing, so the DTD file named in the DOCTYPE is not read. Attribute
        ' defaults declared there are therefore not applied, and DTD_version must be written in
        ' the file itself.
        Try
            'Xmlファイルの読込み
            xdoc.Load(fpath)
            ' Load throws on a document with no root element, so root is set whenever execution
            ' reaches the check below.
            Dim root As XmlElement = xdoc.DocumentElement

            ' The header check covered the DOCTYPE name, but a non-validating parse does not
            ' require that name to match the root element. The root name is therefore checked
            ' again here.
            If root.LocalName <> "ボーリング情報" Then
                ' An early return here leaves DTD at None, as DataClear set it, so Save still
                ' refuses to write.
                Return -2
            End If

            '----------------利用するバージョン判定とデータ読込開始
            '必須タグの時は、無条件。任意の時にはカウントをチェックする
            If root.Attributes(0).LocalName = "DTD_version" Then
                ' Only the first attribute of the root is examined. If DTD_version follows another
                ' attribute, the result is -3. If the root has no attributes at all, the indexer
                ' raises an exception, which ends in 0.
                If root.Attributes(0).Value = "2.10" Then
                    ' DTD is set before any group is read, because the version-specific branches
                    ' further down test it to choose which elements and lists to use.
                    DTD = DTDVesion.VER210
                ElseIf root.Attributes(0).Value = "3.00" Then
                    DTD = DTDVesion.VER300
                Else
                    ' The explicit reset keeps DTD at None for an unknown version, so Save cannot
                    ' write a file whose version was rejected.
                    DTD = DTDVesion.None
                    Return -3
                End If
            Else
                ' A root whose first attribute is something other than DTD_version ends here with
                ' -3, even if DTD_version appears later among its attributes.
                Return -3
            End If
            '----------------利用するバージョン判定とデータ読込終わり

            '----------------Ver.2.10および3.00必須項目,標題情報
            dataitem = root.GetElementsByTagName("標題情報")
            ' GetElementsByTagName searches every depth, so this counts all 標題情報 elements in the
            ' document. Zero or more than one gives -2. The groups under it are not read through
            ' this node.
            If dataitem.Count <> 1 Then
                ' Example: a file with one 標題情報 under the root and another inside フリー情報 has a
                ' count of 2 and is rejected, although the second sits in free information. At
                ' this point DTD is already set and none of the fields below has been filled.
                Return -2
            End If

            '----------------Ver.2.10および3.00任意項目（但し、有るなら１件のみ）
            '----------------Ver.3の場合のみ処理するところ
            If DTD = DTDVesion.VER300 Then
                ' Read only for 3.00. In a 2.10 file any 基礎情報 is ignored and BaseInfo.Standards
                ' stays empty. Only the first 基礎情報 found is used.
                dataitem = root.GetElementsByTagName("基礎情報")
                ' When 基礎情報 is absent, BaseInfo.Standards keeps what initial() gave it, and Save
                ' later adds the two JIS entries on its own.
                If dataitem.Count > 0 Then
                    ' SelectNodes with a bare name matches direct children only. Every 適用規格 is
                    ' kept, in document order.
                    layer2 = dataitem.Item(0).SelectNodes("適用規格")
                    ' Each 適用規格 entry takes the element's whole InnerText, so text split across
                    ' nested markup is joined into one string.
                    For i = 0 To layer2.Count - 1
                        BaseInfo.Standards.Add(layer2.Item(i).InnerText)
                    Next
                End If
            End If

            ' For each single-record group, only the first match in the whole document is read. A
            ' missing group leaves the fields as initial() set them. Values come from
            ' GetNodeValue, so a missing child and an empty child both give an empty string.
            dataitem = root.GetElementsByTagName("調査基本情報")
            ' Only the named children are read. Any other child of a group is not kept anywhere,
            ' so it is missing from the file when the object is saved.
            If dataitem.Count > 0 Then
                ' Example: a 調査基本情報 that holds only 調査名 sets Tyousamei to that text and sets the
                ' other six fields to empty strings, replacing the values initial() gave them.
                SurveyBaseData.Koujimei = GetNodeValue(dataitem.Item(0), "事業工事名")
                SurveyBaseData.Tyousamei = GetNodeValue(dataitem.Item(0), "調査名")
                SurveyBaseData.Tyousamokuteki = GetNodeValue(dataitem.Item(0), "調査目的")
                SurveyBaseData.TyousaTaisyou = GetNodeValue(dataitem.Item(0), "調査対象")
                SurveyBaseData.BoringName = GetNodeValue(dataitem.Item(0), "ボーリング名")
                ' Counts such as ボーリング総数 are kept as text. No numeric conversion happens, so a
                ' non-numeric value loads and saves back unchanged.
                SurveyBaseData.BoringMaxNum = GetNodeValue(dataitem.Item(0), "ボーリング総数")
                SurveyBaseData.BoringNum = GetNodeValue(dataitem.Item(0), "ボーリング連番")
            End If
            dataitem = root.GetElementsByTagName("経度緯度情報")
            If dataitem.Count > 0 Then
                ' Each coordinate part is read separately. A missing part becomes an empty string,
                ' and Save then writes it as an empty element.
                KeidoidoData.Keido_do = GetNodeValue(dataitem.Item(0), "経度_度")
                KeidoidoData.Keido_hun = GetNodeValue(dataitem.Item(0), "経度_分")
                KeidoidoData.Keido_byou = GetNodeValue(dataitem.Item(0), "経度_秒")
                KeidoidoData.Ido_do = GetNodeValue(dataitem.Item(0), "緯度_度")
                KeidoidoData.Ido_hun = GetNodeValue(dataitem.Item(0), "緯度_分")
                KeidoidoData.Ido_byou = GetNodeValue(dataitem.Item(0), "緯度_秒")
                KeidoidoData.GetCode = GetNodeValue(dataitem.Item(0), "取得方法コード")
                KeidoidoData.GetExplain = GetNodeValue(dataitem.Item(0), "取得方法説明")
                KeidoidoData.AccuracyCode = GetNodeValue(dataitem.Item(0), "読取精度コード")
                KeidoidoData.Sokuchikei = GetNodeValue(dataitem.Item(0), "測地系")
            End If
            ' LocalData is filled from every ローカル座標 in the document, wherever it is nested, and
            ' not only from those under 標題情報.
            dataitem = root.GetElementsByTagName("ローカル座標")
            ' Each repeating group becomes one list entry per element found at any depth, in
            ' document order.
            For i = 0 To dataitem.Count - 1
                ' A new record is created on each pass, so values from one element cannot carry
                ' over into the next.
                Dim data1 As New LocalStructure
                data1.initial()
                data1.Definition = GetNodeValue(dataitem.Item(i), "座標定義")
                data1.Coordinates = GetNodeValue(dataitem.Item(i), "座標")
                LocalData.Add(data1)
            Next
            ' 調査位置 keeps the address and three code levels as text. No lookup or validation of the
            ' codes is done.
            dataitem = root.GetElementsByTagName("調査位置")
            If dataitem.Count > 0 Then
                SurveyData.Address = GetNodeValue(dataitem.Item(0), "調査位置住所")
                SurveyData.Code1 = GetNodeValue(dataitem.Item(0), "コード1次")
                SurveyData.Code2 = GetNodeValue(dataitem.Item(0), "コード2次")
                SurveyData.Code3 = GetNodeValue(dataitem.Item(0), "コード3次")
            End If
            dataitem = root.GetElementsByTagName("発注機関")
            If dataitem.Count > 0 Then
                OrderData.Name = GetNodeValue(dataitem.Item(0), "発注機関名称")
                OrderData.Code = GetNodeValue(dataitem.Item(0), "テクリスコード")
            End If
            dataitem = root.GetElementsByTagName("調査期間")
            If dataitem.Count > 0 Then
                ' Start and end dates are stored as the raw text of the elements. They are not
                ' parsed, so no date format is enforced and the order of start and end is not
                ' checked.
                SurveyPeriodData.StartDay = GetNodeValue(dataitem.Item(0), "調査期間_開始年月日")
                SurveyPeriodData.EndDay = GetNodeValue(dataitem.Item(0), "調査期間_終了年月日")
            End If
            dataitem = root.GetElementsByTagName("調査会社")
            If dataitem.Count > 0 Then
                SurvayCompanyData.Name = GetNodeValue(dataitem.Item(0), "調査会社_名称")
                SurvayCompanyData.Tel = GetNodeValue(dataitem.Item(0), "調査会社_TEL")
                SurvayCompanyData.Engineer = GetNodeValue(dataitem.Item(0), "調査会社_主任技師")
                SurvayCompanyData.Agent = GetNodeValue(dataitem.Item(0), "調査会社_現場代理人")
                SurvayCompanyData.Kantei = GetNodeValue(dataitem.Item(0), "調査会社_コア鑑定者")
                SurvayCompanyData.Sekinin = GetNodeValue(dataitem.Item(0), "調査会社_ボーリング責任者")
            End If
            dataitem = root.GetElementsByTagName("ボーリング基本情報")
            If dataitem.Count > 0 Then
                ' Elevation, length, angle and slope are all stored as text. Units and numeric
                ' validity are whatever the file holds.
                BoringBaseData.Altitude = GetNodeValue(dataitem.Item(0), "孔口標高")
                BoringBaseData.Length = GetNodeValue(dataitem.Item(0), "総掘進長")
                BoringBaseData.Design = GetNodeValue(dataitem.Item(0), "柱状図様式")
                BoringBaseData.Angle = GetNodeValue(dataitem.Item(0), "掘進角度")
                BoringBaseData.Direction = GetNodeValue(dataitem.Item(0), "掘進方向")
                BoringBaseData.GroundSlope = GetNodeValue(dataitem.Item(0), "地盤勾配")
            End If
            dataitem = root.GetElementsByTagName("試錐機")
            If dataitem.Count > 0 Then
                TestBoringData.Name = GetNodeValue(dataitem.Item(0), "試錐機_名称")
                TestBoringData.Ability = GetNodeValue(dataitem.Item(0), "試錐機_能力")
                TestBoringData.Method = GetNodeValue(dataitem.Item(0), "試錐機_方法")
            End If
            ' エンジン and ポンプ share the same three-part shape of name, capacity and unit. Each is
            ' read from the first match only.
            dataitem = root.GetElementsByTagName("エンジン")
            If dataitem.Count > 0 Then
                EngineData.Name = GetNodeValue(dataitem.Item(0), "エンジン_名称")
                EngineData.Ability = GetNodeValue(dataitem.Item(0), "エンジン_能力")
                EngineData.Unit = GetNodeValue(dataitem.Item(0), "エンジン_単位")
            End If
            dataitem = root.GetElementsByTagName("ハンマー落下用具")
            If dataitem.Count > 0 Then
                HammerData.Code = GetNodeValue(dataitem.Item(0), "ハンマー落下用具_コード")
                HammerData.Name = GetNodeValue(dataitem.Item(0), "ハンマー落下用具_名称")
            End If
            dataitem = root.GetElementsByTagName("N値記録用具")
            If dataitem.Count > 0 Then
                NValueRecordData.Code = GetNodeValue(dataitem.Item(0), "N値記録用具_コード")
                NValueRecordData.Name = GetNodeValue(dataitem.Item(0), "N値記録用具_名称")
            End If
            dataitem = root.GetElementsByTagName("ポンプ")
            If dataitem.Count > 0 Then
                PumpData.Name = GetNodeValue(dataitem.Item(0), "ポンプ_名称")
                PumpData.Ability = GetNodeValue(dataitem.Item(0), "ポンプ_能力")
                PumpData.Unit = GetNodeValue(dataitem.Item(0), "ポンプ_単位")
            End If
            ' The 櫓種類 group is the last single-record group. Everything after it is a repeating
            ' group stored in a list.
            dataitem = root.GetElementsByTagName("櫓種類")
            If dataitem.Count > 0 Then
                YaguraData.Code = GetNodeValue(dataitem.Item(0), "櫓種類コード")
                YaguraData.Name = GetNodeValue(dataitem.Item(0), "櫓種類名称")
            End If

            '----------------Ver.2.10および3.00任意項目（孔内情報）
            If DTD = DTDVesion.VER210 Then
                ' The soil and rock classification differs by version. A 2.10 file fills
                ' Doshitsudata from 土質岩種区分, and a 3.00 file fills GansekiData from 岩石土区分. The
                ' other list stays empty, and elements in the other version's form are ignored.
                dataitem = root.GetElementsByTagName("土質岩種区分")
                ' Each 土質岩種区分 gives one record with two sets of classification, symbol and code.
                ' Either set may be empty when its children are missing.
                For i = 0 To dataitem.Count - 1
                    Dim data1 As New DoshitsuStructure
                    data1.initial()
                    data1.Depth = GetNodeValue(dataitem.Item(i), "土質岩種区分_下端深度")
                    data1.Kubun1 = GetNodeValue(dataitem.Item(i), "土質岩種区分_土質岩種区分1")
                    data1.Kigou1 = GetNodeValue(dataitem.Item(i), "土質岩種区分_土質岩種記号1")
                    data1.Code1 = GetNodeValue(dataitem.Item(i), "土質岩種区分_分類コード1")
                    data1.Kubun2 = GetNodeValue(dataitem.Item(i), "土質岩種区分_土質岩種区分2")
                    data1.Kigou2 = GetNodeValue(dataitem.Item(i), "土質岩種区分_土質岩種記号2")
                    data1.Code2 = GetNodeValue(dataitem.Item(i), "土質岩種区分_分類コード2")
                    Doshitsudata.Add(data1)
                Next
            ElseIf DTD = DTDVesion.VER300 Then
                ' The 3.00 classification replaces the flat 2.10 record with nested groups.
                ' MaxGansekiGroup reports the deepest group count after loading.
                dataitem = root.GetElementsByTagName("岩石土区分")
                For i = 0 To dataitem.Count - 1
                    Dim data1 As New GansekiStructure
                    data1.initial()
                    data1.Depth = GetNodeValue(dataitem.Item(i), "岩石土区分_下端深度")
                    data1.Name = GetNodeValue(dataitem.Item(i), "岩石土区分_岩石土名")
                    data1.Kigou = GetNodeValue(dataitem.Item(i), "岩石土区分_岩石土記号")
                    ' There are three levels here: each 岩石土区分 holds 岩石群 children, and each 岩石群
                    ' holds 岩石土コード children. All lookups are direct children only, so a code
                    ' placed outside its group is not read.
                    layer2 = dataitem.Item(i).SelectNodes("岩石土区分_岩石群")
                    ' A 岩石土区分 with no 岩石群 child gets an empty Groups list and still becomes a
                    ' record.
                    For n = 0 To layer2.Count - 1
                        Dim data2 As New GroupStructure
                        data2.initial()
                        data2.GroupCode = GetNodeValue(layer2.Item(n), "岩石土区分_岩石群コード")
                        ' SelectNodes is called on the 岩石群 node, so only codes that are its direct
                        ' children belong to it.
                        layer3 = layer2.Item(n).SelectNodes("岩石土区分_岩石土コード")
                        For d = 0 To layer3.Count - 1
                            Dim data3 As New GansekiCodeStructure
                            data3.initial()
                            data3.Rock = GetNodeValue(layer3.Item(d), "岩石土区分_岩石")
                            data3.RockFace = GetNodeValue(layer3.Item(d), "岩石土区分_岩相")
                            data3.Meta_Rock = GetNodeValue(layer3.Item(d), "岩石土区分_変成岩岩石")
                            data3.Meta_RockFace = GetNodeValue(layer3.Item(d), "岩石土区分_変成岩岩相")
                            ' Each code is added after all four of its fields are read. The group
                            ' itself is added to the record only after its last code.
                            data2.Codes.Add(data3)
                        Next
                        data1.Groups.Add(data2)
                    Next
                    GansekiData.Add(data1)
                Next
            End If

            'Ver2.10と3.00同じところ
            dataitem = root.GetElementsByTagName("色調")
            ' From here to 地盤材料の工学的分類, the groups are read in the same way for both versions.
            For i = 0 To dataitem.Count - 1
                Dim data1 As New ShikityouStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "色調_下端深度")
                data1.Name = GetNodeValue(dataitem.Item(i), "色調_色調名")
                Shikityoudata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("観察記事")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New ObservationStructure
                data1.Initial()
                data1.Upper_depth = GetNodeValue(dataitem.Item(i), "観察記事_上端深度")
                data1.Lower_depth = GetNodeValue(dataitem.Item(i), "観察記事_下端深度")
                data1.Record = GetNodeValue(dataitem.Item(i), "観察記事_記事")
                Observationdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("観察記事枠線")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New ObservationLineStructure
                data1.initial()
                data1.Lower_depth = GetNodeValue(dataitem.Item(i), "観察記事枠線_下端深度")
                ObservationLinedata.Add(data1)
            Next
            ' The partial blow counts and penetrations for 0–10, 10–20 and 20–30 are stored as
            ' given. The totals come from their own elements and are not computed from the parts.
            dataitem = root.GetElementsByTagName("標準貫入試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New StandardPenetrationStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "標準貫入試験_開始深度")
                data1.Hit0_10 = GetNodeValue(dataitem.Item(i), "標準貫入試験_0_10打撃回数")
                data1.Pene0_10 = GetNodeValue(dataitem.Item(i), "標準貫入試験_0_10貫入量")
                data1.Hit10_20 = GetNodeValue(dataitem.Item(i), "標準貫入試験_10_20打撃回数")
                data1.Pene10_20 = GetNodeValue(dataitem.Item(i), "標準貫入試験_10_20貫入量")
                data1.Hit20_30 = GetNodeValue(dataitem.Item(i), "標準貫入試験_20_30打撃回数")
                data1.Pene20_30 = GetNodeValue(dataitem.Item(i), "標準貫入試験_20_30貫入量")
                data1.Hit = GetNodeValue(dataitem.Item(i), "標準貫入試験_合計打撃回数")
                data1.Pene = GetNodeValue(dataitem.Item(i), "標準貫入試験_合計貫入量")
                data1.Remark = GetNodeValue(dataitem.Item(i), "標準貫入試験_備考")
                StandardPenetrationdata.Add(data1)
            Next
            ' The detail groups are matched independently of the summary groups above, so the
            ' number of detail records can differ from the number of 標準貫入試験 records.
            dataitem = root.GetElementsByTagName("標準貫入試験詳細データ")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New SPeneDetailStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "標準貫入試験詳細データ_開始深度")
                ' Each 打撃 child becomes one Detail entry, in document order.
                layer2 = dataitem.Item(i).SelectNodes("標準貫入試験詳細データ_打撃")
                ' A detail group with no 打撃 children still becomes a record with an empty Detail
                ' list.
                For n = 0 To layer2.Count - 1

                    Dim data2 As New DetailStructure
                    data2.initial()
                    data2.Hitnum = GetNodeValue(layer2.Item(n), "標準貫入試験詳細データ_打撃回数")
                    data2.Pene = GetNodeValue(layer2.Item(n), "標準貫入試験詳細データ_貫入量")
                    data2.AmountPene = GetNodeValue(layer2.Item(n), "標準貫入試験詳細データ_累積貫入量")
                    data2.Remark = GetNodeValue(layer2.Item(n), "標準貫入試験詳細データ_備考")
                    data1.Detail.Add(data2)
                Next
                SPeneDetaildata.Add(data1)
            Next
            ' Each ルジオン試験 gives one record holding its scale settings and results. The detail rows
            ' read below carry only a test number, pressure and injection amount.
            dataitem = root.GetElementsByTagName("ルジオン試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RujionStructure
                data1.initial()
                data1.Num = GetNodeValue(dataitem.Item(i), "ルジオン試験_試験番号")
                data1.Upper_depth = GetNodeValue(dataitem.Item(i), "ルジオン試験_上端深度")
                data1.Lower_depth = GetNodeValue(dataitem.Item(i), "ルジオン試験_下端深度")
                data1.KanriCode = GetNodeValue(dataitem.Item(i), "ルジオン試験_圧力管理方法コード")
                data1.KanriMothod = GetNodeValue(dataitem.Item(i), "ルジオン試験_圧力管理方法")
                data1.MaxPressure = GetNodeValue(dataitem.Item(i), "ルジオン試験_圧力最大スケール")
                data1.MaxFilling = GetNodeValue(dataitem.Item(i), "ルジオン試験_注入量最大スケール")
                data1.StartPressure = GetNodeValue(dataitem.Item(i), "ルジオン試験_圧力開始点")
                data1.StartFilling = GetNodeValue(dataitem.Item(i), "ルジオン試験_注入量開始点")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "ルジオン試験_ルジオン値区分")
                data1.Value = GetNodeValue(dataitem.Item(i), "ルジオン試験_ルジオン値")
                data1.LimitedPressure = GetNodeValue(dataitem.Item(i), "ルジオン試験_限界圧力")
                Rujiondata.Add(data1)
            Next
            ' Detail rows are stored flat. They are linked to their test only by the text of the
            ' test number, and nothing here checks that a matching ルジオン試験 exists.
            dataitem = root.GetElementsByTagName("ルジオン試験詳細データ")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RujionDetailStructure
                data1.initial()
                data1.Num = GetNodeValue(dataitem.Item(i), "ルジオン試験詳細データ_試験番号")
                data1.Pressure = GetNodeValue(dataitem.Item(i), "ルジオン試験詳細データ_有効圧力")
                data1.Filling = GetNodeValue(dataitem.Item(i), "ルジオン試験詳細データ_注入量")
                RujionDetaildata.Add(data1)
            Next
            ' Density and consistency are read together into one record per 相対密度稠度 element. Either
            ' pair may be empty.
            dataitem = root.GetElementsByTagName("相対密度稠度")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New DensityStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "相対密度稠度_下端深度")
                data1.DensityCode = GetNodeValue(dataitem.Item(i), "相対密度_コード")
                data1.DensityState = GetNodeValue(dataitem.Item(i), "相対密度_状態")
                data1.ConsistencyCode = GetNodeValue(dataitem.Item(i), "相対稠度_コード")
                data1.ConsistencyState = GetNodeValue(dataitem.Item(i), "相対稠度_状態")
                Densitydata.Add(data1)
            Next
            ' The 判定表 records define code, symbol, class and description. The 硬軟区分 records below
            ' refer to classes by value, and nothing here checks them against the table.
            dataitem = root.GetElementsByTagName("硬軟区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New KounanListStructure
                data1.initial()
                data1.Code = GetNodeValue(dataitem.Item(i), "硬軟区分判定表_コード")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "硬軟区分判定表_記号")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "硬軟区分判定表_区分")
                data1.Explain = GetNodeValue(dataitem.Item(i), "硬軟区分判定表_説明")
                KounanListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("硬軟区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New KounanStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "硬軟区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "硬軟区分_硬軟区分")
                Kounandata.Add(data1)
            Next
            ' コア形状区分, 割れ目区分, 風化区分 and 変質区分 each come as a definition table followed by depth
            ' records, read in the same way as 硬軟区分.
            dataitem = root.GetElementsByTagName("コア形状区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CoreKubunListStructure
                data1.initial()
                data1.Code = GetNodeValue(dataitem.Item(i), "コア形状区分判定表_コード")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "コア形状区分判定表_記号")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "コア形状区分判定表_区分")
                data1.Explain = GetNodeValue(dataitem.Item(i), "コア形状区分判定表_説明")
                CoreKubunListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("コア形状区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CoreKubunStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "コア形状区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "コア形状区分_コア形状区分")
                CoreKubundata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("割れ目区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CrackKubunListStructure
                data1.initial()
                data1.Code = GetNodeValue(dataitem.Item(i), "割れ目区分判定表_コード")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "割れ目区分判定表_記号")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "割れ目区分判定表_区分")
                data1.Explain = GetNodeValue(dataitem.Item(i), "割れ目区分判定表_説明")
                CrackKubunListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("割れ目区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CrackKubunStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "割れ目区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "割れ目区分_割れ目区分")
                CrackKubundata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("風化区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New WeatherKubunListStructure
                data1.initial()
                data1.Code = GetNodeValue(dataitem.Item(i), "風化区分判定表_コード")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "風化区分判定表_記号")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "風化区分判定表_区分")
                data1.Explain = GetNodeValue(dataitem.Item(i), "風化区分判定表_説明")
                WeatherKubunListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("風化区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New WeatherKubunStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "風化区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "風化区分_風化区分")
                WeatherKubundata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("変質区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New ChangeKubunListStructure
                data1.initial()
                data1.Code = GetNodeValue(dataitem.Item(i), "変質区分判定表_コード")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "変質区分判定表_記号")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "変質区分判定表_区分")
                data1.Explain = GetNodeValue(dataitem.Item(i), "変質区分判定表_説明")
                ChangeKubunListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("変質区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New ChangeKubunStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "変質区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "変質区分_変質区分")
                ChangeKubundata.Add(data1)
            Next
            ' Pressures and coefficients from the horizontal loading test stay as text, so values
            ' such as "1.2E+04" keep their original form when saved.
            dataitem = root.GetElementsByTagName("孔内水平載荷試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New HorizontalTestStructure
                data1.initial()
                data1.Depth = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_試験深度")
                data1.Code = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_試験方法コード")
                data1.Method = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_試験方法")
                data1.Pattern = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_載荷パターン")
                data1.StartPressure = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_初期圧")
                data1.YieldPressure = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_降伏圧")
                data1.Deformation_Co = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_変形係数")
                data1.Secant_EL = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_割線弾性係数")
                data1.Sangential_EL = GetNodeValue(dataitem.Item(i), "孔内水平載荷試験_接線弾性係数")
                HorizontalTestdata.Add(data1)
            Next
            ' Upper and lower depth, code, method and coefficient are read per 透水試験. Depth order
            ' is not checked.
            dataitem = root.GetElementsByTagName("透水試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New HydraulicTestStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "透水試験_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "透水試験_下端深度")
                data1.Code = GetNodeValue(dataitem.Item(i), "透水試験_試験コード")
                data1.Method = GetNodeValue(dataitem.Item(i), "透水試験_試験方法")
                data1.Hydraulic = GetNodeValue(dataitem.Item(i), "透水試験_透水係数")
                HydraulicTestdata.Add(data1)
            Next
            ' P波試験 and S波試験 have the same four fields and are read into separate lists.
            dataitem = root.GetElementsByTagName("P波試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New PWaveTestStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "P波試験_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "P波試験_下端深度")
                data1.Method = GetNodeValue(dataitem.Item(i), "P波試験_起振方式")
                data1.Velocity = GetNodeValue(dataitem.Item(i), "P波試験_速度")
                PWaveTestdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("S波試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New SWaveTestStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "S波試験_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "S波試験_下端深度")
                data1.Method = GetNodeValue(dataitem.Item(i), "S波試験_起振方式")
                data1.Velocity = GetNodeValue(dataitem.Item(i), "S波試験_速度")
                SWaveTestdata.Add(data1)
            Next
            ' Tests that have no group of their own are stored with a free-text name and result.
            dataitem = root.GetElementsByTagName("その他原位置試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New AnotherTestStructure
                data1.initial()
                data1.TestName = GetNodeValue(dataitem.Item(i), "その他原位置試験_試験名")
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "その他原位置試験_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "その他原位置試験_下端深度")
                data1.TestResult = GetNodeValue(dataitem.Item(i), "その他原位置試験_試験結果")
                AnotherTestdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("試料採取")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New SamplingStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "試料採取_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "試料採取_下端深度")
                data1.SamplingNum = GetNodeValue(dataitem.Item(i), "試料採取_試料番号")
                data1.Code = GetNodeValue(dataitem.Item(i), "試料採取_採取方法コード")
                data1.Method = GetNodeValue(dataitem.Item(i), "試料採取_採取方法")
                ' 試験名 may repeat; each occurrence is kept as its own entry.
                layer2 = dataitem.Item(i).SelectNodes("試料採取_試験名")
                ' A sample with no 試験名 keeps an empty TestName list. Save then writes no 試料採取_試験名
                ' element for it.
                For n = 0 To layer2.Count - 1
                    data1.TestName.Add(layer2.Item(n).InnerText)
                Next
                Samplingdata.Add(data1)
            Next
            ' The children of this group use the prefix 地盤分類 and not the group's own name.
            dataitem = root.GetElementsByTagName("地盤材料の工学的分類")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New GroundMaterialStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地盤分類_下端深度")
                data1.Kigou = GetNodeValue(dataitem.Item(i), "地盤分類_工学的分類記号")
                GroundMaterialdata.Add(data1)
            Next
            ' 地質時代 has the same element name in both versions but different children. In 2.10 it
            ' holds a code and an era name; in 3.00 it holds a name plus the upper and lower
            ' limits of formation and metamorphic age. Only the list for the loaded version is
            ' filled.
            dataitem = root.GetElementsByTagName("地質時代")
            ' DTD is VER210 or VER300 by this point, so exactly one branch runs. The same matched
            ' elements are read with the child names of that version.
            If DTD = DTDVesion.VER210 Then
                For i = 0 To dataitem.Count - 1
                    Dim data1 As New GeologicalStructure
                    data1.initial()
                    data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "地質時代_上端深度")
                    data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地質時代_下端深度")
                    data1.Code = GetNodeValue(dataitem.Item(i), "地質時代_コード")
                    data1.Name = GetNodeValue(dataitem.Item(i), "地質時代_時代名")
                    Geologicaldata.Add(data1)
                Next
            ElseIf DTD = DTDVesion.VER300 Then
                For i = 0 To dataitem.Count - 1
                    Dim data1 As New GeologicalV3_Structure
                    data1.initial()
                    data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "地質時代_上端深度")
                    data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地質時代_下端深度")
                    ' The 3.00 name child is 地質時代_地質時代名, while 2.10 uses 地質時代_時代名. A file of the
                    ' wrong form therefore loads with empty names.
                    data1.Name = GetNodeValue(dataitem.Item(i), "地質時代_地質時代名")
                    data1.Upper_Time = GetNodeValue(dataitem.Item(i), "地質時代_形成年代上限")
                    data1.Lower_Time = GetNodeValue(dataitem.Item(i), "地質時代_形成年代下限")
                    data1.Meta_Upper_Time = GetNodeValue(dataitem.Item(i), "地質時代_変成年代上限")
                    data1.Meta_Lower_Time = GetNodeValue(dataitem.Item(i), "地質時代_変成年代下限")
                    GeologicalV3_data.Add(data1)
                Next
            End If
            ' Every group from here to 備考 is common to both versions and is read with no version
            ' test.
            dataitem = root.GetElementsByTagName("地層岩体区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New StratumStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "地層岩体区分_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地層岩体区分_下端深度")
                data1.Name = GetNodeValue(dataitem.Item(i), "地層岩体区分_地層岩体名")
                Stratumdata.Add(data1)
            Next
            ' Each water level reading keeps its measurement date, drilling state and type as
            ' text.
            dataitem = root.GetElementsByTagName("孔内水位")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New WaterLevelStructure
                data1.initial()
                data1.Day = GetNodeValue(dataitem.Item(i), "孔内水位_測定年月日")
                data1.EarthworkCode = GetNodeValue(dataitem.Item(i), "孔内水位_掘削状況コード")
                data1.Situation = GetNodeValue(dataitem.Item(i), "孔内水位_掘削状況")
                data1.WaterLevel = GetNodeValue(dataitem.Item(i), "孔内水位_孔内水位")
                data1.WaterLevelCode = GetNodeValue(dataitem.Item(i), "孔内水位_水位種別コード")
                data1.Remark = GetNodeValue(dataitem.Item(i), "孔内水位_水位種別備考")
                WaterLeveldata.Add(data1)
            Next
            ' Each 掘削工程 record pairs a date with drilling depth and casing bottom depth. Days are
            ' not grouped or sorted.
            dataitem = root.GetElementsByTagName("掘削工程")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New EarthworkStructure
                data1.initial()
                data1.Day = GetNodeValue(dataitem.Item(i), "掘削工程_測定年月日")
                data1.Depth = GetNodeValue(dataitem.Item(i), "掘削工程_掘進深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "掘削工程_ケーシング下端深度")
                Earthworkdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("孔径孔壁保護")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New PoreWallStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "孔径孔壁保護_下端深度")
                data1.PoreSize = GetNodeValue(dataitem.Item(i), "孔径孔壁保護_孔径")
                data1.Code = GetNodeValue(dataitem.Item(i), "孔径孔壁保護_孔壁保護コード")
                data1.Method = GetNodeValue(dataitem.Item(i), "孔径孔壁保護_孔壁保護方法")
                data1.Reason = GetNodeValue(dataitem.Item(i), "孔径孔壁保護_孔壁保護実施理由")
                PoreWalldata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("掘進速度")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New DiggingVelocityStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "掘進速度_下端深度")
                data1.Velocity = GetNodeValue(dataitem.Item(i), "掘進速度_掘進速度")
                DiggingVelocitydata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("コアチューブビット")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CoreTubeStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "コアチューブビット_下端深度")
                data1.CoreTubeName = GetNodeValue(dataitem.Item(i), "コアチューブビット_コアチューブ名")
                data1.BitName = GetNodeValue(dataitem.Item(i), "コアチューブビット_ビット名")
                CoreTubedata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("給圧条件")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New SupplyPressureStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "給圧条件_下端深度")
                data1.SupplyPressure = GetNodeValue(dataitem.Item(i), "給圧条件_給圧")
                SupplyPressuredata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("回転数")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RevolutionStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "回転数_下端深度")
                data1.Revolution = GetNodeValue(dataitem.Item(i), "回転数_回転数")
                Revolutiondata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("送水条件")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CarryWaterStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "送水条件_下端深度")
                data1.WaterPressure = GetNodeValue(dataitem.Item(i), "送水条件_送水圧")
                data1.CarryWater = GetNodeValue(dataitem.Item(i), "送水条件_送水量")
                data1.Drainage = GetNodeValue(dataitem.Item(i), "送水条件_排水量")
                data1.Code = GetNodeValue(dataitem.Item(i), "送水条件_送水種類コード")
                data1.Type = GetNodeValue(dataitem.Item(i), "送水条件_送水種類")
                CarryWaterdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("断層破砕帯区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New FaultKubunStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "断層破砕帯区分_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "断層破砕帯区分_下端深度")
                data1.AspectCode = GetNodeValue(dataitem.Item(i), "断層破砕帯区分_性状コード")
                data1.Aspect = GetNodeValue(dataitem.Item(i), "断層破砕帯区分_性状")
                data1.Remark = GetNodeValue(dataitem.Item(i), "断層破砕帯区分_備考")
                FaultKubundata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("コア採取率")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New CoreRecoveryStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "コア採取率_下端深度")
                data1.Recovery = GetNodeValue(dataitem.Item(i), "コア採取率_採取率")
                CoreRecoverydata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("最大コア長")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New MaxCoreLengthStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "最大コア長_下端深度")
                data1.CoreLength = GetNodeValue(dataitem.Item(i), "最大コア長_コア長")
                MaxCoreLengthdata.Add(data1)
            Next
            ' The value child is named RQD_RQD, the group name repeated after the underscore.
            dataitem = root.GetElementsByTagName("RQD")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RQDStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "RQD_下端深度")
                data1.RQD = GetNodeValue(dataitem.Item(i), "RQD_RQD")
                RQDdata.Add(data1)
            Next
            ' A 判定表 record holds two lists, item names and judgement rows. Each row holds its own
            ' list of descriptions.
            dataitem = root.GetElementsByTagName("岩級区分判定表")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RockGradeListStructure
                data1.initial()

                ' 項目名 and 判定 are collected separately, so their order relative to each other in
                ' the file is not kept. Save writes all 項目名 first and then all 判定.
                layer2 = dataitem.Item(i).SelectNodes("岩級区分判定表_項目名")
                ' Every 項目名 text is kept, including empty ones, so the count of item names
                ' survives a save and reload.
                For n = 0 To layer2.Count - 1
                    data1.Koumoku.Add(layer2.Item(n).InnerText)
                Next
                layer2 = dataitem.Item(i).SelectNodes("岩級区分判定表_判定")
                For n = 0 To layer2.Count - 1
                    ' A fresh judgement row is created for each 判定, so descriptions from one row
                    ' never reach the next.
                    Dim cdat As New CallStructure
                    cdat.initial()
                    cdat.Code = GetNodeValue(layer2.Item(n), "岩級区分判定表_コード")
                    cdat.Kigou = GetNodeValue(layer2.Item(n), "岩級区分判定表_記号")
                    ' A 判定 may hold several 説明 elements; each becomes one entry in Explain.
                    layer3 = layer2.Item(n).SelectNodes("岩級区分判定表_説明")
                    For d = 0 To layer3.Count - 1
                        cdat.Explain.Add(layer3.Item(d).InnerText)
                    Next
                    ' A row is added after all its descriptions are collected. A 判定 with no 説明
                    ' still gives a row with an empty Explain list.
                    data1.CallData.Add(cdat)
                Next
                RockGradeListdata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("岩級区分")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RockGradeStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "岩級区分_下端深度")
                data1.Kubun = GetNodeValue(dataitem.Item(i), "岩級区分_岩級区分")
                RockGradedata.Add(data1)
            Next
            ' Each 保孔管 record keeps a bottom depth, a type code and a remark.
            dataitem = root.GetElementsByTagName("保孔管")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New PoreCanalStructure
                data1.initial()
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "保孔管_下端深度")
                data1.Code = GetNodeValue(dataitem.Item(i), "保孔管_種別コード")
                data1.Remark = GetNodeValue(dataitem.Item(i), "保孔管_備考")
                PoreCanaldata.Add(data1)
            Next
            dataitem = root.GetElementsByTagName("計測機器")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New MeasurementStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "計測機器_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "計測機器_下端深度")
                data1.Type = GetNodeValue(dataitem.Item(i), "計測機器_機器種別")
                data1.Remark = GetNodeValue(dataitem.Item(i), "計測機器_備考")
                Measurementdata.Add(data1)
            Next
            ' The test record keeps its header fields, and its 測定時間 values go into Times, as many
            ' as the element has.
            dataitem = root.GetElementsByTagName("地下水検層試験")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New GWaterLoggingStructure
                data1.initial()
                data1.No = GetNodeValue(dataitem.Item(i), "地下水検層試験_試験番号")
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "地下水検層試験_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地下水検層試験_下端深度")
                data1.EarthworkDepth = GetNodeValue(dataitem.Item(i), "地下水検層試験_掘削深度")
                data1.WaterLevel = GetNodeValue(dataitem.Item(i), "地下水検層試験_孔内水位")
                data1.Code = GetNodeValue(dataitem.Item(i), "地下水検層試験_試験方法コード")
                data1.Concentration = GetNodeValue(dataitem.Item(i), "地下水検層試験_電解質溶液濃度")
                ' Every 測定時間 is kept as raw text, in document order.
                layer2 = dataitem.Item(i).SelectNodes("地下水検層試験_測定時間")
                For n = 0 To layer2.Count - 1
                    data1.Times.Add(layer2.Item(n).InnerText)
                Next
                GWaterLoggingdata.Add(data1)
            Next
            ' Detail records are linked to a test only by the test number text, as with the Lugeon
            ' detail rows.
            dataitem = root.GetElementsByTagName("地下水検層試験詳細データ")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New GWaterLoggingDetailStructure
                data1.initial()
                data1.No = GetNodeValue(dataitem.Item(i), "地下水検層試験詳細データ_試験番号")
                data1.Depth = GetNodeValue(dataitem.Item(i), "地下水検層試験詳細データ_測定深度")
                ' Every 比抵抗値 is kept as raw text, in document order.
                layer2 = dataitem.Item(i).SelectNodes("地下水検層試験詳細データ_比抵抗値")
                For n = 0 To layer2.Count - 1
                    data1.ResistanceValues.Add(layer2.Item(n).InnerText)
                Next
                GWaterLoggingDetaildata.Add(data1)
            Next
            ' Result records carry only a depth range and a result text.
            dataitem = root.GetElementsByTagName("地下水検層試験判定結果")
            For i = 0 To dataitem.Count - 1
                Dim data1 As New GWaterLoggingResultStructure
                data1.initial()
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "地下水検層試験判定結果_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "地下水検層試験判定結果_下端深度")
                data1.Result = GetNodeValue(dataitem.Item(i), "地下水検層試験判定結果_地下水検層結果")
                GWaterLoggingResultdata.Add(data1)
            Next
            ' GetElementsByTagName matches the exact name, so the 備考 elements found here do not
            ' include fields such as 標準貫入試験_備考.
            dataitem = root.GetElementsByTagName("備考")
            ' A group-level 備考 nested anywhere is included, so one placed inside another group
            ' would also be read here.
            For i = 0 To dataitem.Count - 1
                Dim data1 As New RemarkStructure
                data1.initial()
                data1.Title = GetNodeValue(dataitem.Item(i), "備考_タイトル")
                data1.Upper_Depth = GetNodeValue(dataitem.Item(i), "備考_上端深度")
                data1.Lower_Depth = GetNodeValue(dataitem.Item(i), "備考_下端深度")
                data1.Content = GetNodeValue(dataitem.Item(i), "備考_備考内容")
                Remarkdata.Add(data1)
            Next

            '----------------Ver.2.10および3.00（任意項目）アップデートファイル向け設計のため追加
            dataitem = root.GetElementsByTagName("フリー情報")
            ' InnerXml keeps the markup inside each フリー情報 as a string, without the フリー情報 tags
            ' themselves. Save writes that string back unchanged inside new フリー情報 tags. Here フリー情報
            ' is found at any depth.
            For i = 0 To dataitem.Count - 1
                ' Free information is stored as markup text and not parsed into fields, so any
                ' structure inside it survives a load and save cycle.
                Dim data1 As String
                ' Example: <フリー情報><a>1</a></フリー情報> stores "<a>1</a>". An empty フリー情報 stores an
                ' empty string, which FreedataExists then ignores.
                data1 = dataitem.Item(i).InnerXml
                Freedata.Add(data1)
            Next

            'タグの過不足チェック
            CheckUndefineTag(fpath)

        Catch ex As XmlException
            ' Malformed XML ends here with 0. The fields keep whatever was read before the error.
            Return 0
        Catch ex As Exception
            ' Failures that are not XML errors, such as a file removed between the header check
            ' and Load, also end with 0.
            Return 0
        End Try
        ' A result of 1 does not depend on the tag check. Callers inspect UnDefineTag for element
        ' paths the tag list does not contain.
        Return 1
    End Function
    ''' <summary>
    ''' Returns the text of the first direct child named tagname, or an empty string when there is
    ''' none. InnerText joins all descendant text, so a child with nested elements yields their text
    ''' run together.
    ''' </summary>
    Private Function GetNodeValue(ByVal vnode As XmlNode, ByVal tagname As String) As String
        Dim dataitem As XmlNodeList
        ' tagname is used as an XPath step relative to vnode, so it must be a valid XML name.
        dataitem = vnode.SelectNodes(tagname)
        ' Example: for a parent holding two 調査名 children, only the first one's text is returned
        ' and the second is not kept.
        If dataitem.Count > 0 Then
            Return dataitem.Item(0).InnerText
        Else
            ' An empty string is returned both for a missing child and for a child with no text,
            ' so callers cannot tell the two apart.
            Return ""
        End If
    End Function
    '-----------------------------------------------------------------------------
    '　機能：指定されたファイルパスにボーリング交換用データを保存します。
    '　引数：fpath --->  出力するファイルパス
    '　　　：errormess --->  処理結果のエラーメッセージ
    '　戻値：処理成功 --->  true
    '　　　：処理失敗 --->  false
    '-----------------------------------------------------------------------------
    Public Function Save(ByVal fpath As String, ByRef errormess As String) As Boolean
        ' Code page 932 is Shift-JIS. The writer puts that encoding's name, shift_jis, into the
        ' XML declaration together with version only. This matches the two-attribute,
        ' case-insensitive check in LoadXmlheader, so saved files load again.
        Dim settings As New XmlWriterSettings
        ' i, n and d index the outer record, the nested group and the innermost list, matching the
        ' nesting LoadXml reads.
        Dim i, n, d As Integer
        ' errormess is cleared at the start, so it is empty both on success and on the refusal for
        ' DTD None.
        errormess = ""

        '文字コード指定
        settings.Encoding = System.Text.Encoding.GetEncoding(932)
        '改行やタグの字下げを行う
        settings.Indent = True
        '字下げ文字にタブを指定
        settings.IndentChars = vbTab

        ' Without a version there is no DOCTYPE or DTD_version to write. Returns False with
        ' errormess left empty.
        If DTD = DTDVesion.None Then
            ' No file is created or replaced here, because the writer has not yet been opened.
            Return False
        End If

        ' Declared outside the Try so both Catch blocks can close whatever writer was opened
        ' before the failure.
        Dim xw As XmlWriter = Nothing
        ' XmlWriter.Create opens the file at once, replacing any existing file at fpath.
        Try
            '書き出し対象ファイルを指定する
            xw = XmlWriter.Create(fpath, settings)

            ' The DOCTYPE carries only a SYSTEM identifier, which is the only form LoadXmlheader
            ' reads back. The declaration is written automatically before it.
            If DTD = DTDVesion.VER210 Then
                ' With no public identifier and no internal subset, this writes <!DOCTYPE ボーリング情報
                ' SYSTEM "BED0210.DTD">.
                xw.WriteDocType("ボーリング情報", Nothing, "BED0210.DTD", Nothing)
            ElseIf DTD = DTDVesion.VER300 Then
                xw.WriteDocType("ボーリング情報", Nothing, "BED0300.DTD", Nothing)
            End If
            '----------------ボーリング情報
            '----------------バージョン判定タグ
            If DTD = DTDVesion.VER210 Then
                ' DTD_version is the only attribute of the root and therefore the first, as
                ' LoadXml and CheckUndefineTag require.
                xw.WriteStartElement("ボーリング情報")
                ' The version text is fixed here from DTD. The values LoadXml found are not
                ' copied, so a file always saves as exactly "2.10" or "3.00".
                xw.WriteAttributeString("DTD_version", "2.10")
            ElseIf DTD = DTDVesion.VER300 Then
                xw.WriteStartElement("ボーリング情報")
                xw.WriteAttributeString("DTD_version", "3.00")
            End If

            '----------------基礎情報
            If DTD = DTDVesion.VER300 Then
                ' Standards are written in list order. Then JIS A 0205 and JIS A 0206 entries are
                ' appended for any number no existing entry mentions. A match needs both "JIS" and
                ' the number in one entry, ignoring case: "jis a 0205-2008" counts, "A 0205" alone
                ' does not. With an empty list, both entries are added. BaseInfo.Standards itself
                ' is not changed, so the added entries appear in memory only after the file is
                ' reloaded.
                xw.WriteStartElement("基礎情報")

                ' The two flags record whether an existing entry already names JIS A 0205 or 0206.
                ' Only a missing one is added after the loop.
                Dim JIS0205 As Boolean = False
                Dim JIS0206 As Boolean = False

                For i = 0 To BaseInfo.Standards.Count - 1
                    ' Existing entries are written first and unchanged, so their order and
                    ' spelling are kept.
                    xw.WriteElementString("適用規格", BaseInfo.Standards(i))
                    ' Example: "JIS A 0205:2008" sets JIS0205. A single entry "JIS A 0205/0206"
                    ' sets both flags, so neither default is appended.
                    If BaseInfo.Standards(i).ToUpper.Contains("JIS") = True And BaseInfo.Standards(i).ToUpper.Contains("0205") = True Then
                        JIS0205 = True
                    End If
                    If BaseInfo.Standards(i).ToUpper.Contains("JIS") = True And BaseInfo.Standards(i).ToUpper.Contains("0206") = True Then
                        JIS0206 = True
                    End If
                Next
                ' Example: Standards holding only "JIS A 0206-2008" gets "JIS A 0205-2008"
                ' appended after it and nothing else.
                If JIS0205 = False Then
                    xw.WriteElementString("適用規格", "JIS A 0205-2008")
                End If
                If JIS0206 = False Then
                    xw.WriteElementString("適用規格", "JIS A 0206-2008")
                End If
                ' Closes 基礎情報. For 2.10 no 基礎情報 is written, so BaseInfo has no effect on a 2.10
                ' file.
                xw.WriteEndElement()
            End If

            '----------------標題情報
            xw.WriteStartElement("標題情報")
            ' Every single-record group below is written even when all its values are empty. A
            ' file loaded without, for example, 発注機関 therefore gains an empty one on save. LoadXml
            ' finds these groups at any depth, so their nesting under 標題情報 does not affect
            ' reading.
            xw.WriteStartElement("調査基本情報")
            '----------------事業工事名
            xw.WriteElementString("事業工事名", SurveyBaseData.Koujimei)
            '----------------調査名
            xw.WriteElementString("調査名", SurveyBaseData.Tyousamei)
            '----------------調査目的
            xw.WriteElementString("調査目的", SurveyBaseData.Tyousamokuteki)
            '----------------調査対象
            xw.WriteElementString("調査対象", SurveyBaseData.TyousaTaisyou)
            '----------------ボーリング名
            xw.WriteElementString("ボーリング名", SurveyBaseData.BoringName)
            '----------------ボーリング総数
            '----------------ボーリング連番
            xw.WriteElementString("ボーリング総数", SurveyBaseData.BoringMaxNum)
            xw.WriteElementString("ボーリング連番", SurveyBaseData.BoringNum)
            ' Closes 調査基本情報. Each group below opens and closes in the same way, so adding a field
            ' means adding one WriteElementString between its start and end.
            xw.WriteEndElement()
            ' The longitude and latitude parts are written in the same order LoadXml reads them,
            ' ending with 測地系.
            xw.WriteStartElement("経度緯度情報")
            xw.WriteElementString("経度_度", KeidoidoData.Keido_do)
            xw.WriteElementString("経度_分", KeidoidoData.Keido_hun)
            xw.WriteElementString("経度_秒", KeidoidoData.Keido_byou)
            xw.WriteElementString("緯度_度", KeidoidoData.Ido_do)
            xw.WriteElementString("緯度_分", KeidoidoData.Ido_hun)
            xw.WriteElementString("緯度_秒", KeidoidoData.Ido_byou)
            xw.WriteElementString("取得方法コード", KeidoidoData.GetCode)
            xw.WriteElementString("取得方法説明", KeidoidoData.GetExplain)
            xw.WriteElementString("読取精度コード", KeidoidoData.AccuracyCode)
            xw.WriteElementString("測地系", KeidoidoData.Sokuchikei)
            xw.WriteEndElement()
            ' ローカル座標 is written once per entry, after 経度緯度情報 and inside 標題情報. With no entries,
            ' none is written.
            For i = 0 To LocalData.Count - 1
                ' Each entry gets its own ローカル座標 element with both children, even when a value is
                ' empty.
                xw.WriteStartElement("ローカル座標")
                xw.WriteElementString("座標定義", LocalData(i).Definition)
                xw.WriteElementString("座標", LocalData(i).Coordinates)
                xw.WriteEndElement()
            Next

            ' From 調査位置 to 櫓種類, each group is written once from its single-record field, in a
            ' fixed order.
            xw.WriteStartElement("調査位置")
            xw.WriteElementString("調査位置住所", SurveyData.Address)
            xw.WriteElementString("コード1次", SurveyData.Code1)
            xw.WriteElementString("コード2次", SurveyData.Code2)
            xw.WriteElementString("コード3次", SurveyData.Code3)
            xw.WriteEndElement()

            xw.WriteStartElement("発注機関")
            xw.WriteElementString("発注機関名称", OrderData.Name)
            xw.WriteElementString("テクリスコード", OrderData.Code)
            xw.WriteEndElement()

            xw.WriteStartElement("調査期間")
            xw.WriteElementString("調査期間_開始年月日", SurveyPeriodData.StartDay)
            xw.WriteElementString("調査期間_終了年月日", SurveyPeriodData.EndDay)
            xw.WriteEndElement()

            xw.WriteStartElement("調査会社")
            xw.WriteElementString("調査会社_名称", SurvayCompanyData.Name)
            xw.WriteElementString("調査会社_TEL", SurvayCompanyData.Tel)
            xw.WriteElementString("調査会社_主任技師", SurvayCompanyData.Engineer)
            xw.WriteElementString("調査会社_現場代理人", SurvayCompanyData.Agent)
            xw.WriteElementString("調査会社_コア鑑定者", SurvayCompanyData.Kantei)
            xw.WriteElementString("調査会社_ボーリング責任者", SurvayCompanyData.Sekinin)
            xw.WriteEndElement()

            xw.WriteStartElement("ボーリング基本情報")
            xw.WriteElementString("孔口標高", BoringBaseData.Altitude)
            xw.WriteElementString("総掘進長", BoringBaseData.Length)
            xw.WriteElementString("柱状図様式", BoringBaseData.Design)
            xw.WriteElementString("掘進角度", BoringBaseData.Angle)
            xw.WriteElementString("掘進方向", BoringBaseData.Direction)
            xw.WriteElementString("地盤勾配", BoringBaseData.GroundSlope)
            xw.WriteEndElement()

            xw.WriteStartElement("試錐機")
            xw.WriteElementString("試錐機_名称", TestBoringData.Name)
            xw.WriteElementString("試錐機_能力", TestBoringData.Ability)
            xw.WriteElementString("試錐機_方法", TestBoringData.Method)
            xw.WriteEndElement()

            xw.WriteStartElement("エンジン")
            xw.WriteElementString("エンジン_名称", EngineData.Name)
            xw.WriteElementString("エンジン_能力", EngineData.Ability)
            xw.WriteElementString("エンジン_単位", EngineData.Unit)
            xw.WriteEndElement()

            xw.WriteStartElement("ハンマー落下用具")
            xw.WriteElementString("ハンマー落下用具_コード", HammerData.Code)
            xw.WriteElementString("ハンマー落下用具_名称", HammerData.Name)
            xw.WriteEndElement()

            xw.WriteStartElement("N値記録用具")
            xw.WriteElementString("N値記録用具_コード", NValueRecordData.Code)
            xw.WriteElementString("N値記録用具_名称", NValueRecordData.Name)
            xw.WriteEndElement()

            xw.WriteStartElement("ポンプ")
            xw.WriteElementString("ポンプ_名称", PumpData.Name)
            xw.WriteElementString("ポンプ_能力", PumpData.Ability)
            xw.WriteElementString("ポンプ_単位", PumpData.Unit)
            xw.WriteEndElement()

            ' 櫓種類 is the last child of 標題情報. Anything added after it and before the next end call
            ' also lands inside 標題情報.
            xw.WriteStartElement("櫓種類")
            xw.WriteElementString("櫓種類コード", YaguraData.Code)
            xw.WriteElementString("櫓種類名称", YaguraData.Name)
            xw.WriteEndElement()

            ' Closes 標題情報. End calls carry no names, so each one must pair with the right start.
            xw.WriteEndElement()

            ' Everything from here to the end, free information included, goes inside コア情報.
            xw.WriteStartElement("コア情報")

            '----------------コア情報の中
            'Ver2.10だけのタグ
            If DTD = DTDVesion.VER210 Then
                ' Only the soil list for the current DTD is written. Changing DTD after loading
                ' drops the other version's list from the output.
                For i = 0 To Doshitsudata.Count - 1
                    ' Each record is written with all seven children in a fixed order, including
                    ' empty ones, so a reload gives the same seven field values.
                    xw.WriteStartElement("土質岩種区分")
                    xw.WriteElementString("土質岩種区分_下端深度", Doshitsudata(i).Depth)
                    xw.WriteElementString("土質岩種区分_土質岩種区分1", Doshitsudata(i).Kubun1)
                    xw.WriteElementString("土質岩種区分_土質岩種記号1", Doshitsudata(i).Kigou1)
                    xw.WriteElementString("土質岩種区分_分類コード1", Doshitsudata(i).Code1)
                    xw.WriteElementString("土質岩種区分_土質岩種区分2", Doshitsudata(i).Kubun2)
                    xw.WriteElementString("土質岩種区分_土質岩種記号2", Doshitsudata(i).Kigou2)
                    xw.WriteElementString("土質岩種区分_分類コード2", Doshitsudata(i).Code2)
                    xw.WriteEndElement()
                Next
                '----------------3.00だけのタグ
            ElseIf DTD = DTDVesion.VER300 Then
                ' The three levels of GansekiData become three levels of elements. Empty Groups or
                ' Codes lists produce no inner elements.
                For i = 0 To GansekiData.Count - 1
                    xw.WriteStartElement("岩石土区分")
                    xw.WriteElementString("岩石土区分_下端深度", GansekiData(i).Depth)
                    xw.WriteElementString("岩石土区分_岩石土名", GansekiData(i).Name)
                    xw.WriteElementString("岩石土区分_岩石土記号", GansekiData(i).Kigou)
                    ' Each group starts with its group code, followed by all its codes.
                    For n = 0 To GansekiData(i).Groups.Count - 1
                        xw.WriteStartElement("岩石土区分_岩石群")
                        xw.WriteElementString("岩石土区分_岩石群コード", GansekiData(i).Groups(n).GroupCode)
                        For d = 0 To GansekiData(i).Groups(n).Codes.Count - 1
                            ' Children are written in the order 岩相, 岩石, 変成岩岩相, 変成岩岩石. LoadXml
                            ' reads them by name, so this order does not affect reloading.
                            xw.WriteStartElement("岩石土区分_岩石土コード")
                            xw.WriteElementString("岩石土区分_岩相", GansekiData(i).Groups(n).Codes(d).RockFace)
                            xw.WriteElementString("岩石土区分_岩石", GansekiData(i).Groups(n).Codes(d).Rock)
                            xw.WriteElementString("岩石土区分_変成岩岩相", GansekiData(i).Groups(n).Codes(d).Meta_RockFace)
                            xw.WriteElementString("岩石土区分_変成岩岩石", GansekiData(i).Groups(n).Codes(d).Meta_Rock)
                            xw.WriteEndElement()
                        Next
                        ' Closes 岩石土区分_岩石群. The next end call closes the surrounding 岩石土区分.
                        xw.WriteEndElement()
                    Next
                    xw.WriteEndElement()
                Next
            End If

            '----------------その他タグ(共通)
            For i = 0 To Shikityoudata.Count - 1
                ' From here, the common groups are written in the same order LoadXml reads them.
                ' The file order therefore follows this code and not the order of the loaded file.
                xw.WriteStartElement("色調")
                xw.WriteElementString("色調_下端深度", Shikityoudata(i).Depth)
                xw.WriteElementString("色調_色調名", Shikityoudata(i).Name)
                xw.WriteEndElement()
            Next
            For i = 0 To Observationdata.Count - 1
                xw.WriteStartElement("観察記事")
                xw.WriteElementString("観察記事_上端深度", Observationdata(i).Upper_depth)
                xw.WriteElementString("観察記事_下端深度", Observationdata(i).Lower_depth)
                xw.WriteElementString("観察記事_記事", Observationdata(i).Record)
                xw.WriteEndElement()
            Next
            For i = 0 To ObservationLinedata.Count - 1
                xw.WriteStartElement("観察記事枠線")
                xw.WriteElementString("観察記事枠線_下端深度", ObservationLinedata(i).Lower_depth)
                xw.WriteEndElement()
            Next
            ' The partial and total values are written exactly as held. Totals are not recomputed,
            ' so editing a part does not change the stored total.
            For i = 0 To StandardPenetrationdata.Count - 1
                xw.WriteStartElement("標準貫入試験")
                xw.WriteElementString("標準貫入試験_開始深度", StandardPenetrationdata(i).Depth)
                xw.WriteElementString("標準貫入試験_0_10打撃回数", StandardPenetrationdata(i).Hit0_10)
                xw.WriteElementString("標準貫入試験_0_10貫入量", StandardPenetrationdata(i).Pene0_10)
                xw.WriteElementString("標準貫入試験_10_20打撃回数", StandardPenetrationdata(i).Hit10_20)
                xw.WriteElementString("標準貫入試験_10_20貫入量", StandardPenetrationdata(i).Pene10_20)
                xw.WriteElementString("標準貫入試験_20_30打撃回数", StandardPenetrationdata(i).Hit20_30)
                xw.WriteElementString("標準貫入試験_20_30貫入量", StandardPenetrationdata(i).Pene20_30)
                xw.WriteElementString("標準貫入試験_合計打撃回数", StandardPenetrationdata(i).Hit)
                xw.WriteElementString("標準貫入試験_合計貫入量", StandardPenetrationdata(i).Pene)
                xw.WriteElementString("標準貫入試験_備考", StandardPenetrationdata(i).Remark)
                xw.WriteEndElement()
            Next
            For i = 0 To SPeneDetaildata.Count - 1
                xw.WriteStartElement("標準貫入試験詳細データ")
                xw.WriteElementString("標準貫入試験詳細データ_開始深度", SPeneDetaildata(i).Depth)
                ' Each Detail entry becomes one 打撃 element with its four children inside the
                ' enclosing detail group.
                For n = 0 To SPeneDetaildata(i).Detail.Count - 1
                    xw.WriteStartElement("標準貫入試験詳細データ_打撃")
                    xw.WriteElementString("標準貫入試験詳細データ_打撃回数", SPeneDetaildata(i).Detail(n).Hitnum)
                    xw.WriteElementString("標準貫入試験詳細データ_貫入量", SPeneDetaildata(i).Detail(n).Pene)
                    xw.WriteElementString("標準貫入試験詳細データ_累積貫入量", SPeneDetaildata(i).Detail(n).AmountPene)
                    xw.WriteElementString("標準貫入試験詳細データ_備考", SPeneDetaildata(i).Detail(n).Remark)
                    xw.WriteEndElement()
                Next
                ' Closes 標準貫入試験詳細データ after all its 打撃 children.
                xw.WriteEndElement()
            Next
            ' Lugeon tests are written one element per record, and their detail rows follow as
            ' separate elements, as LoadXml stores them.
            For i = 0 To Rujiondata.Count - 1
                xw.WriteStartElement("ルジオン試験")
                xw.WriteElementString("ルジオン試験_試験番号", Rujiondata(i).Num)
                xw.WriteElementString("ルジオン試験_上端深度", Rujiondata(i).Upper_depth)
                xw.WriteElementString("ルジオン試験_下端深度", Rujiondata(i).Lower_depth)
                xw.WriteElementString("ルジオン試験_圧力管理方法コード", Rujiondata(i).KanriCode)
                xw.WriteElementString("ルジオン試験_圧力管理方法", Rujiondata(i).KanriMothod)
                xw.WriteElementString("ルジオン試験_圧力最大スケール", Rujiondata(i).MaxPressure)
                xw.WriteElementString("ルジオン試験_注入量最大スケール", Rujiondata(i).MaxFilling)
                xw.WriteElementString("ルジオン試験_圧力開始点", Rujiondata(i).StartPressure)
                xw.WriteElementString("ルジオン試験_注入量開始点", Rujiondata(i).StartFilling)
                xw.WriteElementString("ルジオン試験_ルジオン値区分", Rujiondata(i).Kubun)
                xw.WriteElementString("ルジオン試験_ルジオン値", Rujiondata(i).Value)
                xw.WriteElementString("ルジオン試験_限界圧力", Rujiondata(i).LimitedPressure)
                xw.WriteEndElement()
            Next
            For i = 0 To RujionDetaildata.Count - 1
                xw.WriteStartElement("ルジオン試験詳細データ")
                xw.WriteElementString("ルジオン試験詳細データ_試験番号", RujionDetaildata(i).Num)
                xw.WriteElementString("ルジオン試験詳細データ_有効圧力", RujionDetaildata(i).Pressure)
                xw.WriteElementString("ルジオン試験詳細データ_注入量", RujionDetaildata(i).Filling)
                xw.WriteEndElement()
            Next
            For i = 0 To Densitydata.Count - 1
                xw.WriteStartElement("相対密度稠度")
                xw.WriteElementString("相対密度稠度_下端深度", Densitydata(i).Depth)
                xw.WriteElementString("相対密度_コード", Densitydata(i).DensityCode)
                xw.WriteElementString("相対密度_状態", Densitydata(i).DensityState)
                xw.WriteElementString("相対稠度_コード", Densitydata(i).ConsistencyCode)
                xw.WriteElementString("相対稠度_状態", Densitydata(i).ConsistencyState)
                xw.WriteEndElement()
            Next
            ' Each definition table is written right before its depth records, so the pairs 判定表
            ' then 区分 appear together in the output.
            For i = 0 To KounanListdata.Count - 1
                xw.WriteStartElement("硬軟区分判定表")
                xw.WriteElementString("硬軟区分判定表_コード", KounanListdata(i).Code)
                xw.WriteElementString("硬軟区分判定表_記号", KounanListdata(i).Kigou)
                xw.WriteElementString("硬軟区分判定表_区分", KounanListdata(i).Kubun)
                xw.WriteElementString("硬軟区分判定表_説明", KounanListdata(i).Explain)
                xw.WriteEndElement()
            Next
            For i = 0 To Kounandata.Count - 1
                xw.WriteStartElement("硬軟区分")
                xw.WriteElementString("硬軟区分_下端深度", Kounandata(i).Depth)
                xw.WriteElementString("硬軟区分_硬軟区分", Kounandata(i).Kubun)
                xw.WriteEndElement()
            Next
            For i = 0 To CoreKubunListdata.Count - 1
                xw.WriteStartElement("コア形状区分判定表")
                xw.WriteElementString("コア形状区分判定表_コード", CoreKubunListdata(i).Code)
                xw.WriteElementString("コア形状区分判定表_記号", CoreKubunListdata(i).Kigou)
                xw.WriteElementString("コア形状区分判定表_区分", CoreKubunListdata(i).Kubun)
                xw.WriteElementString("コア形状区分判定表_説明", CoreKubunListdata(i).Explain)
                xw.WriteEndElement()
            Next
            For i = 0 To CoreKubundata.Count - 1
                xw.WriteStartElement("コア形状区分")
                xw.WriteElementString("コア形状区分_下端深度", CoreKubundata(i).Depth)
                xw.WriteElementString("コア形状区分_コア形状区分", CoreKubundata(i).Kubun)
                xw.WriteEndElement()
            Next
            For i = 0 To CrackKubunListdata.Count - 1
                xw.WriteStartElement("割れ目区分判定表")
                xw.WriteElementString("割れ目区分判定表_コード", CrackKubunListdata(i).Code)
                xw.WriteElementString("割れ目区分判定表_記号", CrackKubunListdata(i).Kigou)
                xw.WriteElementString("割れ目区分判定表_区分", CrackKubunListdata(i).Kubun)
                xw.WriteElementString("割れ目区分判定表_説明", CrackKubunListdata(i).Explain)
                xw.WriteEndElement()
            Next
            For i = 0 To CrackKubundata.Count - 1
                xw.WriteStartElement("割れ目区分")
                xw.WriteElementString("割れ目区分_下端深度", CrackKubundata(i).Depth)
                xw.WriteElementString("割れ目区分_割れ目区分", CrackKubundata(i).Kubun)
                xw.WriteEndElement()
            Next
            For i = 0 To WeatherKubunListdata.Count - 1
                xw.WriteStartElement("風化区分判定表")
                xw.WriteElementString("風化区分判定表_コード", WeatherKubunListdata(i).Code)
                xw.WriteElementString("風化区分判定表_記号", WeatherKubunListdata(i).Kigou)
                xw.WriteElementString("風化区分判定表_区分", WeatherKubunListdata(i).Kubun)
                xw.WriteElementString("風化区分判定表_説明", WeatherKubunListdata(i).Explain)
                xw.WriteEndElement()
            Next
            For i = 0 To WeatherKubundata.Count - 1
                xw.WriteStartElement("風化区分")
                xw.WriteElementString("風化区分_下端深度", WeatherKubundata(i).Depth)
                xw.WriteElementString("風化区分_風化区分", WeatherKubundata(i).Kubun)
                xw.WriteEndElement()
            Next
            For i = 0 To ChangeKubunListdata.Count - 1
                xw.WriteStartElement("変質区分判定表")
                xw.WriteElementString("変質区分判定表_コード", ChangeKubunListdata(i).Code)
                xw.WriteElementString("変質区分判定表_記号", ChangeKubunListdata(i).Kigou)
                xw.WriteElementString("変質区分判定表_区分", ChangeKubunListdata(i).Kubun)
                xw.WriteElementString("変質区分判定表_説明", ChangeKubunListdata(i).Explain)
                xw.WriteEndElement()
            Next
            For i = 0 To ChangeKubundata.Count - 1
                xw.WriteStartElement("変質区分")
                xw.WriteElementString("変質区分_下端深度", ChangeKubundata(i).Depth)
                xw.WriteElementString("変質区分_変質区分", ChangeKubundata(i).Kubun)
                xw.WriteEndElement()
            Next
            ' The horizontal loading test fields are written in the same order LoadXml reads them,
            ' ending with the tangent modulus.
            For i = 0 To HorizontalTestdata.Count - 1
                xw.WriteStartElement("孔内水平載荷試験")
                xw.WriteElementString("孔内水平載荷試験_試験深度", HorizontalTestdata(i).Depth)
                xw.WriteElementString("孔内水平載荷試験_試験方法コード", HorizontalTestdata(i).Code)
                xw.WriteElementString("孔内水平載荷試験_試験方法", HorizontalTestdata(i).Method)
                xw.WriteElementString("孔内水平載荷試験_載荷パターン", HorizontalTestdata(i).Pattern)
                xw.WriteElementString("孔内水平載荷試験_初期圧", HorizontalTestdata(i).StartPressure)
                xw.WriteElementString("孔内水平載荷試験_降伏圧", HorizontalTestdata(i).YieldPressure)
                xw.WriteElementString("孔内水平載荷試験_変形係数", HorizontalTestdata(i).Deformation_Co)
                xw.WriteElementString("孔内水平載荷試験_割線弾性係数", HorizontalTestdata(i).Secant_EL)
                xw.WriteElementString("孔内水平載荷試験_接線弾性係数", HorizontalTestdata(i).Sangential_EL)
                xw.WriteEndElement()
            Next
            For i = 0 To HydraulicTestdata.Count - 1
                xw.WriteStartElement("透水試験")
                xw.WriteElementString("透水試験_上端深度", HydraulicTestdata(i).Upper_Depth)
                xw.WriteElementString("透水試験_下端深度", HydraulicTestdata(i).Lower_Depth)
                xw.WriteElementString("透水試験_試験コード", HydraulicTestdata(i).Code)
                xw.WriteElementString("透水試験_試験方法", HydraulicTestdata(i).Method)
                xw.WriteElementString("透水試験_透水係数", HydraulicTestdata(i).Hydraulic)
                xw.WriteEndElement()
            Next
            For i = 0 To PWaveTestdata.Count - 1
                xw.WriteStartElement("P波試験")
                xw.WriteElementString("P波試験_上端深度", PWaveTestdata(i).Upper_Depth)
                xw.WriteElementString("P波試験_下端深度", PWaveTestdata(i).Lower_Depth)
                xw.WriteElementString("P波試験_起振方式", PWaveTestdata(i).Method)
                xw.WriteElementString("P波試験_速度", PWaveTestdata(i).Velocity)
                xw.WriteEndElement()
            Next
            For i = 0 To SWaveTestdata.Count - 1
                xw.WriteStartElement("S波試験")
                xw.WriteElementString("S波試験_上端深度", SWaveTestdata(i).Upper_Depth)
                xw.WriteElementString("S波試験_下端深度", SWaveTestdata(i).Lower_Depth)
                xw.WriteElementString("S波試験_起振方式", SWaveTestdata(i).Method)
                xw.WriteElementString("S波試験_速度", SWaveTestdata(i).Velocity)
                xw.WriteEndElement()
            Next
            For i = 0 To AnotherTestdata.Count - 1
                xw.WriteStartElement("その他原位置試験")
                xw.WriteElementString("その他原位置試験_試験名", AnotherTestdata(i).TestName)
                xw.WriteElementString("その他原位置試験_上端深度", AnotherTestdata(i).Upper_Depth)
                xw.WriteElementString("その他原位置試験_下端深度", AnotherTestdata(i).Lower_Depth)
                xw.WriteElementString("その他原位置試験_試験結果", AnotherTestdata(i).TestResult)
                xw.WriteEndElement()
            Next
            For i = 0 To Samplingdata.Count - 1
                xw.WriteStartElement("試料採取")
                xw.WriteElementString("試料採取_上端深度", Samplingdata(i).Upper_Depth)
                xw.WriteElementString("試料採取_下端深度", Samplingdata(i).Lower_Depth)
                xw.WriteElementString("試料採取_試料番号", Samplingdata(i).SamplingNum)
                xw.WriteElementString("試料採取_採取方法コード", Samplingdata(i).Code)
                xw.WriteElementString("試料採取_採取方法", Samplingdata(i).Method)
                ' One 試料採取_試験名 element is written per entry, and none when TestName is empty.
                For n = 0 To Samplingdata(i).TestName.Count - 1
                    ' Entries are written in list order. An empty string still produces an empty
                    ' element, which a reload reads back as an empty entry.
                    xw.WriteElementString("試料採取_試験名", Samplingdata(i).TestName(n))
                Next
                xw.WriteEndElement()
            Next
            For i = 0 To GroundMaterialdata.Count - 1
                xw.WriteStartElement("地盤材料の工学的分類")
                xw.WriteElementString("地盤分類_下端深度", GroundMaterialdata(i).Lower_Depth)
                xw.WriteElementString("地盤分類_工学的分類記号", GroundMaterialdata(i).Kigou)
                xw.WriteEndElement()
            Next
            ' 地質時代 is written from Geologicaldata for 2.10 and from GeologicalV3_data for 3.00.
            ' The other list is ignored.
            If DTD = DTDVesion.VER210 Then
                ' Only Geologicaldata is written for 2.10, with the code and era name children.
                For i = 0 To Geologicaldata.Count - 1
                    xw.WriteStartElement("地質時代")
                    xw.WriteElementString("地質時代_上端深度", Geologicaldata(i).Upper_Depth)
                    xw.WriteElementString("地質時代_下端深度", Geologicaldata(i).Lower_Depth)
                    xw.WriteElementString("地質時代_コード", Geologicaldata(i).Code)
                    xw.WriteElementString("地質時代_時代名", Geologicaldata(i).Name)
                    xw.WriteEndElement()
                Next
            ElseIf DTD = DTDVesion.VER300 Then
                ' Only GeologicalV3_data is written for 3.00. Its name goes into 地質時代_地質時代名, the
                ' 3.00 child name.
                For i = 0 To GeologicalV3_data.Count - 1
                    xw.WriteStartElement("地質時代")
                    xw.WriteElementString("地質時代_上端深度", GeologicalV3_data(i).Upper_Depth)
                    xw.WriteElementString("地質時代_下端深度", GeologicalV3_data(i).Lower_Depth)
                    xw.WriteElementString("地質時代_地質時代名", GeologicalV3_data(i).Name)
                    xw.WriteElementString("地質時代_形成年代上限", GeologicalV3_data(i).Upper_Time)
                    xw.WriteElementString("地質時代_形成年代下限", GeologicalV3_data(i).Lower_Time)
                    xw.WriteElementString("地質時代_変成年代上限", GeologicalV3_data(i).Meta_Upper_Time)
                    xw.WriteElementString("地質時代_変成年代下限", GeologicalV3_data(i).Meta_Lower_Time)
                    xw.WriteEndElement()
                Next
            End If
            ' From 地層岩体区分 to 備考, the common groups follow again in the order LoadXml reads them.
            For i = 0 To Stratumdata.Count - 1
                xw.WriteStartElement("地層岩体区分")
                xw.WriteElementString("地層岩体区分_上端深度", Stratumdata(i).Upper_Depth)
                xw.WriteElementString("地層岩体区分_下端深度", Stratumdata(i).Lower_Depth)
                xw.WriteElementString("地層岩体区分_地層岩体名", Stratumdata(i).Name)
                xw.WriteEndElement()
            Next
            For i = 0 To WaterLeveldata.Count - 1
                xw.WriteStartElement("孔内水位")
                xw.WriteElementString("孔内水位_測定年月日", WaterLeveldata(i).Day)
                xw.WriteElementString("孔内水位_掘削状況コード", WaterLeveldata(i).EarthworkCode)
                xw.WriteElementString("孔内水位_掘削状況", WaterLeveldata(i).Situation)
                xw.WriteElementString("孔内水位_孔内水位", WaterLeveldata(i).WaterLevel)
                xw.WriteElementString("孔内水位_水位種別コード", WaterLeveldata(i).WaterLevelCode)
                xw.WriteElementString("孔内水位_水位種別備考", WaterLeveldata(i).Remark)
                xw.WriteEndElement()
            Next
            For i = 0 To Earthworkdata.Count - 1
                xw.WriteStartElement("掘削工程")
                xw.WriteElementString("掘削工程_測定年月日", Earthworkdata(i).Day)
                xw.WriteElementString("掘削工程_掘進深度", Earthworkdata(i).Depth)
                xw.WriteElementString("掘削工程_ケーシング下端深度", Earthworkdata(i).Lower_Depth)
                xw.WriteEndElement()
            Next
            For i = 0 To PoreWalldata.Count - 1
                xw.WriteStartElement("孔径孔壁保護")
                xw.WriteElementString("孔径孔壁保護_下端深度", PoreWalldata(i).Lower_Depth)
                xw.WriteElementString("孔径孔壁保護_孔径", PoreWalldata(i).PoreSize)
                xw.WriteElementString("孔径孔壁保護_孔壁保護コード", PoreWalldata(i).Code)
                xw.WriteElementString("孔径孔壁保護_孔壁保護方法", PoreWalldata(i).Method)
                xw.WriteElementString("孔径孔壁保護_孔壁保護実施理由", PoreWalldata(i).Reason)
                xw.WriteEndElement()
            Next
            For i = 0 To DiggingVelocitydata.Count - 1
                xw.WriteStartElement("掘進速度")
                xw.WriteElementString("掘進速度_下端深度", DiggingVelocitydata(i).Lower_Depth)
                xw.WriteElementString("掘進速度_掘進速度", DiggingVelocitydata(i).Velocity)
                xw.WriteEndElement()
            Next
            For i = 0 To CoreTubedata.Count - 1
                xw.WriteStartElement("コアチューブビット")
                xw.WriteElementString("コアチューブビット_下端深度", CoreTubedata(i).Lower_Depth)
                xw.WriteElementString("コアチューブビット_コアチューブ名", CoreTubedata(i).CoreTubeName)
                xw.WriteElementString("コアチューブビット_ビット名", CoreTubedata(i).BitName)
                xw.WriteEndElement()
            Next
            For i = 0 To SupplyPressuredata.Count - 1
                xw.WriteStartElement("給圧条件")
                xw.WriteElementString("給圧条件_下端深度", SupplyPressuredata(i).Lower_Depth)
                xw.WriteElementString("給圧条件_給圧", SupplyPressuredata(i).SupplyPressure)
                xw.WriteEndElement()
            Next
            For i = 0 To Revolutiondata.Count - 1
                xw.WriteStartElement("回転数")
                xw.WriteElementString("回転数_下端深度", Revolutiondata(i).Lower_Depth)
                xw.WriteElementString("回転数_回転数", Revolutiondata(i).Revolution)
                xw.WriteEndElement()
            Next
            ' All six water supply fields are written for each record, empty ones included.
            For i = 0 To CarryWaterdata.Count - 1
                xw.WriteStartElement("送水条件")
                xw.WriteElementString("送水条件_下端深度", CarryWaterdata(i).Lower_Depth)
                xw.WriteElementString("送水条件_送水圧", CarryWaterdata(i).WaterPressure)
                xw.WriteElementString("送水条件_送水量", CarryWaterdata(i).CarryWater)
                xw.WriteElementString("送水条件_排水量", CarryWaterdata(i).Drainage)
                xw.WriteElementString("送水条件_送水種類コード", CarryWaterdata(i).Code)
                xw.WriteElementString("送水条件_送水種類", CarryWaterdata(i).Type)
                xw.WriteEndElement()
            Next
            For i = 0 To FaultKubundata.Count - 1
                xw.WriteStartElement("断層破砕帯区分")
                xw.WriteElementString("断層破砕帯区分_上端深度", FaultKubundata(i).Upper_Depth)
                xw.WriteElementString("断層破砕帯区分_下端深度", FaultKubundata(i).Lower_Depth)
                xw.WriteElementString("断層破砕帯区分_性状コード", FaultKubundata(i).AspectCode)
                xw.WriteElementString("断層破砕帯区分_性状", FaultKubundata(i).Aspect)
                xw.WriteElementString("断層破砕帯区分_備考", FaultKubundata(i).Remark)
                xw.WriteEndElement()
            Next
            For i = 0 To CoreRecoverydata.Count - 1
                xw.WriteStartElement("コア採取率")
                xw.WriteElementString("コア採取率_下端深度", CoreRecoverydata(i).Lower_Depth)
                xw.WriteElementString("コア採取率_採取率", CoreRecoverydata(i).Recovery)
                xw.WriteEndElement()
            Next
            For i = 0 To MaxCoreLengthdata.Count - 1
                xw.WriteStartElement("最大コア長")
                xw.WriteElementString("最大コア長_下端深度", MaxCoreLengthdata(i).Lower_Depth)
                xw.WriteElementString("最大コア長_コア長", MaxCoreLengthdata(i).CoreLength)
                xw.WriteEndElement()
            Next
            For i = 0 To RQDdata.Count - 1
                xw.WriteStartElement("RQD")
                xw.WriteElementString("RQD_下端深度", RQDdata(i).Lower_Depth)
                xw.WriteElementString("RQD_RQD", RQDdata(i).RQD)
                xw.WriteEndElement()
            Next
            ' The judgement tables are written before the 岩級区分 records that use them.
            For i = 0 To RockGradeListdata.Count - 1
                xw.WriteStartElement("岩級区分判定表")
                ' All 項目名 are written first and then all 判定, whatever order they had in the loaded
                ' file.
                For n = 0 To RockGradeListdata(i).Koumoku.Count - 1
                    ' Item names come out in list order, ahead of every 判定 row of this table.
                    xw.WriteElementString("岩級区分判定表_項目名", RockGradeListdata(i).Koumoku(n))
                Next
                For n = 0 To RockGradeListdata(i).CallData.Count - 1
                    xw.WriteStartElement("岩級区分判定表_判定")
                    xw.WriteElementString("岩級区分判定表_コード", RockGradeListdata(i).CallData(n).Code)
                    xw.WriteElementString("岩級区分判定表_記号", RockGradeListdata(i).CallData(n).Kigou)
                    ' Each description becomes its own 説明 element inside the row, and a row with
                    ' none writes only its code and symbol.
                    For d = 0 To RockGradeListdata(i).CallData(n).Explain.Count - 1
                        xw.WriteElementString("岩級区分判定表_説明", RockGradeListdata(i).CallData(n).Explain(d))
                    Next
                    xw.WriteEndElement()
                Next
                xw.WriteEndElement()
            Next
            For i = 0 To RockGradedata.Count - 1
                xw.WriteStartElement("岩級区分")
                xw.WriteElementString("岩級区分_下端深度", RockGradedata(i).Lower_Depth)
                xw.WriteElementString("岩級区分_岩級区分", RockGradedata(i).Kubun)
                xw.WriteEndElement()
            Next
            For i = 0 To PoreCanaldata.Count - 1
                xw.WriteStartElement("保孔管")
                xw.WriteElementString("保孔管_下端深度", PoreCanaldata(i).Lower_Depth)
                xw.WriteElementString("保孔管_種別コード", PoreCanaldata(i).Code)
                xw.WriteElementString("保孔管_備考", PoreCanaldata(i).Remark)
                xw.WriteEndElement()
            Next
            For i = 0 To Measurementdata.Count - 1
                xw.WriteStartElement("計測機器")
                xw.WriteElementString("計測機器_上端深度", Measurementdata(i).Upper_Depth)
                xw.WriteElementString("計測機器_下端深度", Measurementdata(i).Lower_Depth)
                xw.WriteElementString("計測機器_機器種別", Measurementdata(i).Type)
                xw.WriteElementString("計測機器_備考", Measurementdata(i).Remark)
                xw.WriteEndElement()
            Next
            ' Measurement times follow the seven header fields, one element per Times entry.
            For i = 0 To GWaterLoggingdata.Count - 1
                xw.WriteStartElement("地下水検層試験")
                xw.WriteElementString("地下水検層試験_試験番号", GWaterLoggingdata(i).No)
                xw.WriteElementString("地下水検層試験_上端深度", GWaterLoggingdata(i).Upper_Depth)
                xw.WriteElementString("地下水検層試験_下端深度", GWaterLoggingdata(i).Lower_Depth)
                xw.WriteElementString("地下水検層試験_掘削深度", GWaterLoggingdata(i).EarthworkDepth)
                xw.WriteElementString("地下水検層試験_孔内水位", GWaterLoggingdata(i).WaterLevel)
                xw.WriteElementString("地下水検層試験_試験方法コード", GWaterLoggingdata(i).Code)
                xw.WriteElementString("地下水検層試験_電解質溶液濃度", GWaterLoggingdata(i).Concentration)
                For n = 0 To GWaterLoggingdata(i).Times.Count - 1
                    xw.WriteElementString("地下水検層試験_測定時間", GWaterLoggingdata(i).Times(n))
                Next
                xw.WriteEndElement()
            Next
            For i = 0 To GWaterLoggingDetaildata.Count - 1
                xw.WriteStartElement("地下水検層試験詳細データ")
                xw.WriteElementString("地下水検層試験詳細データ_試験番号", GWaterLoggingDetaildata(i).No)
                xw.WriteElementString("地下水検層試験詳細データ_測定深度", GWaterLoggingDetaildata(i).Depth)
                ' Resistance values are written in list order after the test number and depth.
                For n = 0 To GWaterLoggingDetaildata(i).ResistanceValues.Count - 1
                    xw.WriteElementString("地下水検層試験詳細データ_比抵抗値", GWaterLoggingDetaildata(i).ResistanceValues(n))
                Next
                xw.WriteEndElement()
            Next
            For i = 0 To GWaterLoggingResultdata.Count - 1
                xw.WriteStartElement("地下水検層試験判定結果")
                xw.WriteElementString("地下水検層試験判定結果_上端深度", GWaterLoggingResultdata(i).Upper_Depth)
                xw.WriteElementString("地下水検層試験判定結果_下端深度", GWaterLoggingResultdata(i).Lower_Depth)
                xw.WriteElementString("地下水検層試験判定結果_地下水検層結果", GWaterLoggingResultdata(i).Result)
                xw.WriteEndElement()
            Next
            ' Remarks are the last structured group. Free information follows inside the same コア情報
            ' element.
            For i = 0 To Remarkdata.Count - 1
                xw.WriteStartElement("備考")
                xw.WriteElementString("備考_タイトル", Remarkdata(i).Title)
                xw.WriteElementString("備考_上端深度", Remarkdata(i).Upper_Depth)
                xw.WriteElementString("備考_下端深度", Remarkdata(i).Lower_Depth)
                xw.WriteElementString("備考_備考内容", Remarkdata(i).Content)
                xw.WriteEndElement()
            Next
            ' WriteRaw writes the stored markup unchanged and unescaped, inside new フリー情報 tags.
            ' Raw text takes no part in indentation, hence the leading line break. Each entry must
            ' be well-formed XML, or the saved file will not parse on reload.
            For i = 0 To Freedata.Count - 1
                ' Example: the entry "<a>1</a>" is written as a line break followed by
                ' <フリー情報><a>1</a></フリー情報>. CheckUndefineTag later drops paths under <コア情報><フリー情報>
                ' from its report.
                xw.WriteRaw(vbCrLf + "<フリー情報>" + Freedata(i) + "</フリー情報>")
            Next
            ' Closes コア情報; the unnamed end call after it closes ボーリング情報.
            xw.WriteEndElement()
            '------------------ボーリング情報

            xw.WriteEndElement()
            ' Close flushes the buffered output to the file.
            xw.Close()
        Catch enc As System.Text.EncoderFallbackException
            ' The message is in Japanese for display to the user. It names the character that
            ' could not be encoded and asks for another.
            errormess = "下記の文字はボーリング交換用データの文字コードであるshift-jisに変換できません。"
            errormess = errormess + vbLf
            errormess = errormess + "・" + enc.CharUnknown
            errormess = errormess + vbLf + vbLf
            errormess = errormess + "別の文字をご利用ください。"
            ' The writer is closed on failure so the file handle is released. The partial output
            ' stays at fpath.
            If xw Is Nothing = False Then
                xw.Close()
            End If
            Return False
        Catch ex As Exception
            ' Any other failure, such as a path that cannot be opened for writing, returns the
            ' exception's own message.
            errormess = ex.Message
            If xw Is Nothing = False Then
                xw.Close()
            End If
            Return False
        End Try
        ' True means every element was written and the writer was closed without an exception.
        Return True
    End Function
    ''' <summary>
    ''' Loads one expected tag path per CSV row, read as Shift-JIS. Each non-empty field is wrapped
    ''' in angle brackets and the fields are joined in order. For example, the row 標題情報,調査基本情報,事業工事名
    ''' gives "&lt;標題情報&gt;&lt;調査基本情報&gt;&lt;事業工事名&gt;". Returns True when at least one row was
    ''' read.
    ''' </summary>
    Private Function ReadTagList(ByVal fpath As String, ByRef list As List(Of String)) As Boolean
        ' st builds one path per row and is reset at the start of each row.
        Dim st As String

        ' The old contents are discarded even if the read below then fails.
        list.Clear()
        ' Read errors are swallowed; rows read before the error stay in the list.
        Try
            ' The CSV is read as Shift-JIS by name. Save uses code page 932, the same encoding, so
            ' both files use one character set.
            Using cpos As New FileIO.TextFieldParser(fpath, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                ' Delimited mode splits each row into fields at the delimiter set below.
                cpos.TextFieldType = FileIO.FieldType.Delimited
                ' Quoted fields are allowed, so a field containing a comma can be quoted; the
                ' quotes do not become part of the tag name.
                cpos.HasFieldsEnclosedInQuotes = True
                ' Only commas separate fields. A tab or semicolon stays inside the field text and
                ' becomes part of a tag name.
                cpos.SetDelimiters(",") 'マーカーがカンマの場合

                ' Each row becomes exactly one list entry, so the list count equals the number of
                ' rows read.
                While Not cpos.EndOfData
                    st = ""
                    Dim Lines As String() = cpos.ReadFields
                    For Each Line In Lines
                        ' Empty fields, such as those from trailing commas, are skipped, so
                        ' "A,B,," and "A,B" give the same path.
                        If Line = "" Then
                            Continue For
                        End If
                        ' Example: the fields 標題情報 and 発注機関 give "<標題情報><発注機関>", which matches the
                        ' path ListNodeTag builds for the group itself.
                        st += "<" + Line + ">"
                    Next
                    ' A row whose fields are all empty still adds an empty string. That entry
                    ' never equals a path built by ListNodeTag.
                    list.Add(st)
                End While
            End Using
        Catch ex As System.Exception
        End Try
        ' A file that opened but held no rows gives False, the same as a missing or unreadable
        ' file.
        If list.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Reads the file again on its own and fills UnDefineTag with the element paths that the tag
    ''' list for the file's version does not contain. Returns -1 if the file cannot be loaded.
    ''' Returns -2 if the root's first attribute is not DTD_version with 2.10 or 3.00. In both of
    ''' those cases UnDefineTag is left as it was. Otherwise it returns 0 or 1 as below.
    ''' </summary>
    Private Function CheckUndefineTag(ByVal xmlfp As String) As Integer
        ' This is a local variable; the class field named version is not touched here.
        Dim version As DTDVesion = DTDVesion.None
        ' ForCount walks UnDefineTag from its last index down to zero in each removal pass.
        Dim ForCount As Integer
        ' A separate XmlDocument is used, so this check does not depend on the tree LoadXml built.
        Dim xdoc As New XmlDocument
        '外部接続無効
        xdoc.XmlResolver = Nothing
        Try
            ' The file is parsed a second time here, so the tag check sees the file on disk and
            ' not the fields LoadXml filled.
            xdoc.Load(xmlfp)
            ' The version rule matches LoadXml: only the root's first attribute is examined.
            If xdoc.DocumentElement.Attributes(0).LocalName = "DTD_version" Then
                If xdoc.DocumentElement.Attributes(0).Value = "2.10" Then
                    version = DTDVesion.VER210
                ElseIf xdoc.DocumentElement.Attributes(0).Value = "3.00" Then
                    version = DTDVesion.VER300
                Else
                    ' An unknown version value gives -2 below, as does a first attribute with
                    ' another name.
                    version = DTDVesion.None
                End If

            End If
            ' Also reached when the first attribute is not DTD_version, since version then keeps
            ' its initial None.
            If version = DTDVesion.None Then
                Return -2
            End If
        Catch ex As Exception
            ' Any failure to load, or a root without attributes, gives -1, and UnDefineTag is left
            ' as it was.
            Return -1
        End Try
        ' Cleared only after the version is known, so an early return keeps the earlier contents.
        UnDefineTag.Clear()
        ' Collects one path per element occurrence, so repeated records give repeated identical
        ' paths. Paths start below the root, e.g. "<標題情報><調査基本情報><事業工事名>", the same shape
        ' ReadTagList builds from a CSV row.
        ListNodeTag(xdoc.DocumentElement, "", UnDefineTag)
        '-------Ver2.10とVer3.00の異なる部分に分ける
        If version = DTDVesion.VER210 Then
            ' Every entry equal to a known path is removed, however many times it occurs. If the
            ' tag list for this version is empty because its file was missing at construction,
            ' nothing is removed. Every element path except free information then stays reported.
            For i = TagList210.Count - 1 To 0 Step -1
                ' Walks from the end because RemoveAt shifts later items down. Counting downward
                ' keeps the indexes not yet visited valid.
                ForCount = UnDefineTag.Count - 1
                ' Each pass removes every copy of one known path. Example: five identical 色調 paths
                ' all go in the pass for that path.
                Do Until ForCount < 0
                    ' The match is exact, including case and the full path from the root's first
                    ' child down to the element.
                    If UnDefineTag(ForCount) = TagList210(i) Then
                        UnDefineTag.RemoveAt(ForCount)
                    End If
                    ForCount -= 1
                Loop
            Next
        ElseIf version = DTDVesion.VER300 Then
            ' The same removal as for 2.10, against the 3.00 list.
            For i = TagList300.Count - 1 To 0 Step -1
                ForCount = UnDefineTag.Count - 1
                Do Until ForCount < 0
                    If UnDefineTag(ForCount) = TagList300(i) Then
                        UnDefineTag.RemoveAt(ForCount)
                    End If
                    ForCount -= 1
                Loop
            Next
        End If
        '----------コメントやフリー項目は未定義からはずす。
        ForCount = UnDefineTag.Count - 1
        ' Runs for both versions, after the known paths have been removed, so free information is
        ' never reported whether or not the tag list mentions it.
        Do Until ForCount < 0
            ' IndexOf = 0 means the path starts with this prefix. That drops フリー情報 and everything
            ' nested in it, but only when フリー情報 sits directly under コア情報, which is where Save
            ' writes it.
            If UnDefineTag(ForCount).IndexOf("<コア情報><フリー情報>") = 0 Then
                ' Example: "<コア情報><フリー情報><a>" starts with the prefix and is removed.
                ' "<標題情報><フリー情報>" does not, and stays reported.
                UnDefineTag.RemoveAt(ForCount)
            End If
            ForCount -= 1
        Loop

        ' 0 means at least one unknown path remains in UnDefineTag, 1 means none. LoadXml does not
        ' use this value.
        If UnDefineTag.Count > 0 Then
            ' A nonzero count of undefined paths gives 0 even when the file loaded correctly.
            Return 0
        Else
            Return 1
        End If

    End Function
    ''' <summary>
    ''' Recursive. Adds Str plus "&lt;name&gt;" for each child element, and descends into any child
    ''' that has children, with that child's name appended to the prefix. Text nodes have no
    ''' children, so an element holding only text ends its path there.
    ''' </summary>
    Private Sub ListNodeTag(ByVal Nodes As XmlNode, ByVal Str As String, ByRef datas As List(Of String))
        ' iCount indexes ChildNodes, which holds text, comments and other node types as well as
        ' elements.
        Dim iCount As Integer
        ' Children are visited in document order, so each element's path is added before the paths
        ' of its descendants.
        For iCount = 0 To Nodes.ChildNodes.Count - 1
            If Nodes.ChildNodes(iCount).NodeType = XmlNodeType.Element Then
                ' Example: 標題情報 holding 発注機関 holding 発注機関名称 adds "<標題情報>", "<標題情報><発注機関>" and
                ' "<標題情報><発注機関><発注機関名称>".
                datas.Add(Str + "<" + Nodes.ChildNodes(iCount).LocalName + ">")
            End If

            ' An element holding only text passes this test too. The recursive call then meets
            ' only a text node and adds nothing.
            If Nodes.ChildNodes(iCount).HasChildNodes = True Then
                ' The prefix grows by one tag per level, so the length of a path matches the
                ' element's depth below the root.
                Call ListNodeTag(Nodes.ChildNodes(iCount), Str + "<" + Nodes.ChildNodes(iCount).LocalName + ">", datas)
            End If
        Next
    End Sub
    ''' <summary>
    ''' True once the 2.10 tag list holds at least one row. Without that list, the tag check cannot
    ''' tell defined tags from undefined ones.
    ''' </summary>
    Public Function ver210TagCheckReady() As Boolean
        ' An empty list makes CheckUndefineTag report every path of a 2.10 file except free
        ' information, which is what callers can avoid by checking this first.
        If TagList210.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True once the 3.00 tag list holds at least one row.
    ''' </summary>
    Public Function ver300TagCheckReady() As Boolean
        ' The same test for the 3.00 list, read from the constructor's second path.
        If TagList300.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Largest number of 岩石群 groups in any GansekiData record, or 0 when there are no records.
    ''' Example: records with 1, 3 and 2 groups give 3.
    ''' </summary>
    Public Function MaxGansekiGroup() As Integer
        ' iCount walks GansekiData, and MaxCount keeps the largest Groups count seen so far.
        Dim iCount As Integer
        Dim MaxCount As Integer = 0
        ' Only GansekiData is examined. For a 2.10 file, where that list stays empty, the result
        ' is 0.
        For iCount = 0 To GansekiData.Count - 1
            If GansekiData(iCount).Groups.Count > MaxCount Then
                MaxCount = GansekiData(iCount).Groups.Count
            End If
        Next
        ' Records with no groups never raise MaxCount, so a list of such records also gives 0.
        Return MaxCount
    End Function
    ''' <summary>
    ''' Like every dataExists function below, this is True as soon as one record's DataExits reports
    ''' content. An empty list gives False.
    ''' </summary>
    Public Function LocalDataExists() As Boolean
        ' The loop stops at the first record whose DataExits is True, so later records are not
        ' examined.
        Dim iCount As Integer
        For iCount = 0 To LocalData.Count - 1
            If LocalData(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Checks Doshitsudata for 2.10 and GansekiData for 3.00. With DTD None it returns False
    ''' whatever the lists hold.
    ''' </summary>
    Public Function DoshitsudataExists() As Boolean
        Dim iCount As Integer
        ' The version decides which list is examined. A non-empty Doshitsudata is ignored when DTD
        ' is 3.00.
        If DTD = DTDVesion.VER210 Then
            For iCount = 0 To Doshitsudata.Count - 1
                If Doshitsudata(iCount).DataExits() = True Then
                    Return True
                End If
            Next
        ElseIf DTD = DTDVesion.VER300 Then
            For iCount = 0 To GansekiData.Count - 1
                If GansekiData(iCount).DataExits() = True Then
                    Return True
                End If
            Next
        End If
        ' Reached when no record reported content, or when DTD is None.
        Return False
    End Function
    Public Function ShikityoudataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Shikityoudata.Count - 1
            If Shikityoudata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function ObservationdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Observationdata.Count - 1
            If Observationdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function ObservationLinedataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To ObservationLinedata.Count - 1
            If ObservationLinedata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function StandardPenetrationdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To StandardPenetrationdata.Count - 1
            If StandardPenetrationdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function SPeneDetaildataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To SPeneDetaildata.Count - 1
            If SPeneDetaildata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RujiondataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Rujiondata.Count - 1
            If Rujiondata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RujionDetaildataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To RujionDetaildata.Count - 1
            If RujionDetaildata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function DensitydataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Densitydata.Count - 1
            If Densitydata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function KounanListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To KounanListdata.Count - 1
            If KounanListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function KounandataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Kounandata.Count - 1
            If Kounandata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CoreKubunListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CoreKubunListdata.Count - 1
            If CoreKubunListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CoreKubundataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CoreKubundata.Count - 1
            If CoreKubundata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CrackKubunListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CrackKubunListdata.Count - 1
            If CrackKubunListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CrackKubundataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CrackKubundata.Count - 1
            If CrackKubundata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function WeatherKubunListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To WeatherKubunListdata.Count - 1
            If WeatherKubunListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function WeatherKubundataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To WeatherKubundata.Count - 1
            If WeatherKubundata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function ChangeKubunListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To ChangeKubunListdata.Count - 1
            If ChangeKubunListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function ChangeKubundataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To ChangeKubundata.Count - 1
            If ChangeKubundata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function HorizontalTestdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To HorizontalTestdata.Count - 1
            If HorizontalTestdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function HydraulicTestdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To HydraulicTestdata.Count - 1
            If HydraulicTestdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function PWaveTestdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To PWaveTestdata.Count - 1
            If PWaveTestdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function SWaveTestdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To SWaveTestdata.Count - 1
            If SWaveTestdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function AnotherTestdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To AnotherTestdata.Count - 1
            If AnotherTestdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function SamplingdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Samplingdata.Count - 1
            If Samplingdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function GroundMaterialdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To GroundMaterialdata.Count - 1
            If GroundMaterialdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Checks Geologicaldata for 2.10 and GeologicalV3_data for 3.00. With DTD None it returns
    ''' False.
    ''' </summary>
    Public Function GeologicaldataExists() As Boolean
        Dim iCount As Integer
        ' As in DoshitsudataExists, only the list for the current DTD is examined. The other one
        ' is ignored even when it holds records.
        If DTD = DTDVesion.VER210 Then
            For iCount = 0 To Geologicaldata.Count - 1
                If Geologicaldata(iCount).DataExits() = True Then
                    Return True
                End If
            Next
        ElseIf DTD = DTDVesion.VER300 Then
            For iCount = 0 To GeologicalV3_data.Count - 1
                If GeologicalV3_data(iCount).DataExits() = True Then
                    Return True
                End If
            Next
        End If
        ' Reached when no record in the chosen list reported content, or when DTD is None.
        Return False
    End Function
    Public Function StratumdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Stratumdata.Count - 1
            If Stratumdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function WaterLeveldataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To WaterLeveldata.Count - 1
            If WaterLeveldata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function EarthworkdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Earthworkdata.Count - 1
            If Earthworkdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function PoreWalldataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To PoreWalldata.Count - 1
            If PoreWalldata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function DiggingVelocitydataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To DiggingVelocitydata.Count - 1
            If DiggingVelocitydata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CoreTubedataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CoreTubedata.Count - 1
            If CoreTubedata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function SupplyPressuredataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To SupplyPressuredata.Count - 1
            If SupplyPressuredata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RevolutiondataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Revolutiondata.Count - 1
            If Revolutiondata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CarryWaterdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CarryWaterdata.Count - 1
            If CarryWaterdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function FaultKubundataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To FaultKubundata.Count - 1
            If FaultKubundata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function CoreRecoverydataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To CoreRecoverydata.Count - 1
            If CoreRecoverydata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function MaxCoreLengthdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To MaxCoreLengthdata.Count - 1
            If MaxCoreLengthdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RQDdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To RQDdata.Count - 1
            If RQDdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RockGradeListdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To RockGradeListdata.Count - 1
            If RockGradeListdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RockGradedataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To RockGradedata.Count - 1
            If RockGradedata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function PoreCanaldataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To PoreCanaldata.Count - 1
            If PoreCanaldata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function MeasurementdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Measurementdata.Count - 1
            If Measurementdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function GWaterLoggingdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To GWaterLoggingdata.Count - 1
            If GWaterLoggingdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function GWaterLoggingDetaildataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To GWaterLoggingDetaildata.Count - 1
            If GWaterLoggingDetaildata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function GWaterLoggingResultdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To GWaterLoggingResultdata.Count - 1
            If GWaterLoggingResultdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function RemarkdataExists() As Boolean
        Dim iCount As Integer
        For iCount = 0 To Remarkdata.Count - 1
            If Remarkdata(iCount).DataExits() = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' True when any entry is non-empty. The entries are joined and the total length is tested, so
    ''' ["", ""] gives False and ["", "&lt;a/&gt;"] gives True.
    ''' </summary>
    Public Function FreedataExists() As Boolean
        Dim iCount As Integer
        ' ST collects all the entries so one length test covers them.
        Dim ST As String = ""
        For iCount = 0 To Freedata.Count - 1
            ' Entries are joined with no separator. Only the total length matters here, not the
            ' content.
            ST += Freedata(iCount)
        Next
        ' Example: ["", ""] joins to length 0 and gives False. ["", "<a/>"] joins to length 4 and
        ' gives True.
        If ST.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
End Namespace
