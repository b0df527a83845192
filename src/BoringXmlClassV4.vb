' Exports boring survey data held in a BoringXMLClass instance to a Shift-JIS XML file. The file's
' DOCTYPE names BED0400.DTD and its root carries DTD_version 4.00. The constructor keeps the
' source object, and Save walks it in one fixed pass: first a constant 基礎情報 block, then a 標題情報
' block of single-valued header groups, then a コア情報 block with one element per entry of each
' depth-based list. Most values are written as stored. A few code fields pass through the ToCodeV4
' lookup functions, and some numeric fields pass through ToUnit. Save reports failure through its
' return value and its ByRef message rather than by throwing.
Namespace DailyReport
Public Class BoringXmlClassV4

    ''' <summary>
    ''' Source object whose properties and lists Save reads to build every element. If it is
    ''' Nothing, Save's first access to it throws inside the Try, so Save returns False with that
    ''' exception's message.
    ''' </summary>
    Dim _borXmlV3 As BoringXMLClass

    ''' <summary>
    ''' Only stores the source object and checks nothing, so missing or malformed data only shows up
    ''' when Save runs.
    ''' </summary>
    Public Sub New(ByVal borXmlV3 As BoringXMLClass)

        MyBase.New()

        _borXmlV3 = borXmlV3

    End Sub

    ''' <summary>
    ''' XML形式でデータをエクスポートする
    ''' </summary>
    ''' <param name="fpath"></param>
    ''' <param name="errormess"></param>
    ''' <returns></returns>
    ''' <remarks>XML(BED0400.DTD)</remarks>
    Public Function Save(ByVal fpath As String, ByRef errormess As String) As Boolean

        ' Cleared first so that a caller reusing the same variable sees an empty message after a
        ' successful export; only the two Catch blocks set it again.
        errormess = ""

        ' Code page 932 is the Shift-JIS encoding that the error message below refers to. Tab
        ' indentation only changes the layout of elements written through the writer's element
        ' methods.
        Dim settings As New System.Xml.XmlWriterSettings() With { _
                .Encoding = System.Text.Encoding.GetEncoding(932), _
                .Indent = True, _
                .IndentChars = vbTab}

        ' The whole write sits inside the Try, including the implicit Dispose at End Using. An
        ' error while flushing or closing the file is therefore also reported through errormess
        ' instead of being thrown.
        Try
            ' XmlWriter.Create opens fpath for writing and replaces an existing file. If a later
            ' step fails, the Using block still closes the file, and whatever was written so far
            ' stays on disk because nothing here deletes it.
            Using xw As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(fpath, settings)

                ' The DOCTYPE has to be written before the root element, and its name must equal
                ' the root element name opened on the next line. It carries only a system
                ' identifier, with no public identifier and no internal subset.
                xw.WriteDocType("ボーリング情報", Nothing, "BED0400.DTD", Nothing)
                xw.WriteStartElement("ボーリング情報")

                ' The version attribute is fixed text and is not taken from the source object, so
                ' every export declares 4.00.
                xw.WriteAttributeString("DTD_version", "4.00")

                ' 基礎情報 holds only constants: two applicable standards, written as two separate
                ' 適用規格 elements, and a publication flag. None of them is read from _borXmlV3.
                xw.WriteStartElement("基礎情報")

                xw.WriteElementString("適用規格", "JIS A 0205-2012")
                xw.WriteElementString("適用規格", "JIS A 0206-2013")
                ' The flag code is always "1". The remark element is opened and closed with
                ' nothing written in between, so it is present but empty.
                xw.WriteStartElement("公開フラグ")
                    xw.WriteElementString("公開フラグ_コード", "1")
                    xw.WriteStartElement("公開フラグ_備考")
                    xw.WriteEndElement()
                xw.WriteEndElement()

                ' Closes 基礎情報. Each WriteEndElement closes the most recently opened element, so
                ' every start and end call in Save must stay paired in this order, or later
                ' sections end up nested at the wrong level.
                xw.WriteEndElement()

                ' 標題情報 groups the single-occurrence header data and stays open until the
                ' WriteEndElement after the 櫓種類 group.
                xw.WriteStartElement("標題情報")

                xw.WriteStartElement("調査基本情報")
                xw.WriteElementString("事業工事名", _borXmlV3.SurveyBaseData.Koujimei)
                xw.WriteElementString("調査名", _borXmlV3.SurveyBaseData.Tyousamei)
                xw.WriteElementString("調査目的", _borXmlV3.SurveyBaseData.Tyousamokuteki)
                xw.WriteElementString("調査対象", _borXmlV3.SurveyBaseData.TyousaTaisyou)
                xw.WriteElementString("ボーリング名", _borXmlV3.SurveyBaseData.BoringName)
                xw.WriteElementString("ボーリング総数", _borXmlV3.SurveyBaseData.BoringMaxNum)
                xw.WriteElementString("ボーリング連番", _borXmlV3.SurveyBaseData.BoringNum)

                xw.WriteEndElement()

                ' Longitude and latitude are written as separate degree, minute and second strings
                ' exactly as the source holds them, with no range check or conversion.
                xw.WriteStartElement("経度緯度情報")
                xw.WriteElementString("経度_度", _borXmlV3.KeidoidoData.Keido_do)
                xw.WriteElementString("経度_分", _borXmlV3.KeidoidoData.Keido_hun)
                xw.WriteElementString("経度_秒", _borXmlV3.KeidoidoData.Keido_byou)
                xw.WriteElementString("緯度_度", _borXmlV3.KeidoidoData.Ido_do)
                xw.WriteElementString("緯度_分", _borXmlV3.KeidoidoData.Ido_hun)
                xw.WriteElementString("緯度_秒", _borXmlV3.KeidoidoData.Ido_byou)
                xw.WriteElementString("取得方法コード", _borXmlV3.KeidoidoData.GetCode)
                xw.WriteElementString("取得方法説明", _borXmlV3.KeidoidoData.GetExplain)
                xw.WriteElementString("読取精度コード", _borXmlV3.KeidoidoData.AccuracyCode)
                ' PadLeft makes the geodetic system code at least two characters long: "1" becomes
                ' "01", while "12" or longer values pass unchanged. A Nothing value would throw
                ' and end the export through the generic Catch.
                xw.WriteElementString("測地系", _borXmlV3.KeidoidoData.Sokuchikei.PadLeft(2, "0"c))
                xw.WriteEndElement()

                ' Repeating sections use For 0 To Count - 1. An empty list gives 0 To -1 and
                ' writes no element at all rather than an empty one, while a Nothing list throws.
                ' The same holds for every loop below.
                For i As Integer = 0 To _borXmlV3.LocalData.Count - 1
                    xw.WriteStartElement("ローカル座標")
                    xw.WriteElementString("座標定義", _borXmlV3.LocalData(i).Definition)
                    xw.WriteElementString("座標", _borXmlV3.LocalData(i).Coordinates)
                    xw.WriteEndElement()
                Next

                xw.WriteStartElement("調査位置")
                xw.WriteElementString("調査位置住所", _borXmlV3.SurveyData.Address)
                xw.WriteElementString("コード1次", _borXmlV3.SurveyData.Code1)
                xw.WriteElementString("コード2次", _borXmlV3.SurveyData.Code2)
                xw.WriteElementString("コード3次", _borXmlV3.SurveyData.Code3)
                xw.WriteEndElement()

                xw.WriteStartElement("発注機関")
                xw.WriteElementString("発注機関名称", _borXmlV3.OrderData.Name)
                xw.WriteElementString("テクリスコード", _borXmlV3.OrderData.Code)
                xw.WriteEndElement()

                ' Survey start and end dates are copied as the stored strings. No date parsing or
                ' formatting happens here, so their format is whatever the source holds.
                xw.WriteStartElement("調査期間")
                xw.WriteElementString("調査期間_開始年月日", _borXmlV3.SurveyPeriodData.StartDay)
                xw.WriteElementString("調査期間_終了年月日", _borXmlV3.SurveyPeriodData.EndDay)
                xw.WriteEndElement()

                ' Source values are mixed with constants in this group. Every registration-number
                ' element and the 電子納品管理者 name are always written as empty strings and are never
                ' read from the source object.
                xw.WriteStartElement("調査会社")
                xw.WriteElementString("調査会社_名称", _borXmlV3.SurvayCompanyData.Name)
                xw.WriteElementString("調査会社_TEL", _borXmlV3.SurvayCompanyData.Tel)
                xw.WriteElementString("調査会社_主任技師_氏名", _borXmlV3.SurvayCompanyData.Engineer)
                xw.WriteElementString("調査会社_主任技師_地質調査技士登録番号", "")
                xw.WriteElementString("調査会社_現場代理人_氏名", _borXmlV3.SurvayCompanyData.Agent)
                xw.WriteElementString("調査会社_現場代理人_地質調査技士登録番号", "")
                xw.WriteElementString("調査会社_コア鑑定者_氏名", _borXmlV3.SurvayCompanyData.Kantei)
                xw.WriteElementString("調査会社_コア鑑定者_地質調査技士登録番号", "")
                xw.WriteElementString("調査会社_ボーリング責任者_氏名", _borXmlV3.SurvayCompanyData.Sekinin)
                xw.WriteElementString("調査会社_ボーリング責任者_地質調査技士登録番号", "")
                xw.WriteElementString("調査会社_電子納品管理者_氏名", "")
                xw.WriteElementString("調査会社_電子納品管理者_地質情報管理士登録番号", "")
                xw.WriteEndElement()

                ' Altitude, total length, angle, direction and slope are copied as stored. Only
                ' the diagram style code in this group is converted.
                xw.WriteStartElement("ボーリング基本情報")
                xw.WriteElementString("孔口標高", _borXmlV3.BoringBaseData.Altitude)
                xw.WriteElementString("総掘進長", _borXmlV3.BoringBaseData.Length)
                ' ToCodeV4Bbd converts the single-digit diagram style code to its two-digit form,
                ' e.g. "2" becomes "21". An unmapped value becomes an empty element, not an error.
                xw.WriteElementString("柱状図様式", ToCodeV4Bbd(_borXmlV3.BoringBaseData.Design))
                xw.WriteElementString("掘進角度", _borXmlV3.BoringBaseData.Angle)
                xw.WriteElementString("掘進方向", _borXmlV3.BoringBaseData.Direction)
                xw.WriteElementString("地盤勾配", _borXmlV3.BoringBaseData.GroundSlope)
                xw.WriteEndElement()

                xw.WriteStartElement("試錐機")
                xw.WriteElementString("試錐機_名称", _borXmlV3.TestBoringData.Name)
                xw.WriteElementString("試錐機_能力", _borXmlV3.TestBoringData.Ability)
                xw.WriteElementString("試錐機_方法", _borXmlV3.TestBoringData.Method)
                xw.WriteEndElement()

                xw.WriteStartElement("エンジン")
                xw.WriteElementString("エンジン_名称", _borXmlV3.EngineData.Name)
                xw.WriteElementString("エンジン_能力", _borXmlV3.EngineData.Ability)
                xw.WriteElementString("エンジン_単位", _borXmlV3.EngineData.Unit)
                xw.WriteEndElement()

                xw.WriteStartElement("ポンプ")
                xw.WriteElementString("ポンプ_名称", _borXmlV3.PumpData.Name)
                xw.WriteElementString("ポンプ_能力", _borXmlV3.PumpData.Ability)
                xw.WriteElementString("ポンプ_単位", _borXmlV3.PumpData.Unit)
                xw.WriteEndElement()

                xw.WriteStartElement("櫓種類")
                xw.WriteElementString("櫓種類コード", _borXmlV3.YaguraData.Code)
                xw.WriteElementString("櫓種類名称", _borXmlV3.YaguraData.Name)
                xw.WriteEndElement()

                ' Closes 標題情報. The ローカル座標 elements from the loop above sit inside it, between
                ' 経度緯度情報 and 調査位置.
                xw.WriteEndElement()

                ' コア情報 holds all depth-based data and stays open until the WriteEndElement after
                ' the フリー情報 loop. Every section from here down, including the raw fragments,
                ' therefore ends up inside it.
                xw.WriteStartElement("コア情報")

                ' Each entry yields one element with three levels: the entry's depth, name and
                ' symbol; its rock groups; and each group's rock codes. An entry without groups
                ' still writes its three fixed fields.
                For i As Integer = 0 To _borXmlV3.GansekiData.Count - 1
                    xw.WriteStartElement("工学的地質区分名現場土質名")
                    xw.WriteElementString("工学的地質区分名現場土質名_下端深度", _borXmlV3.GansekiData(i).Depth)
                    xw.WriteElementString("工学的地質区分名現場土質名_工学的地質区分名現場土質名", _borXmlV3.GansekiData(i).Name)
                    xw.WriteElementString("工学的地質区分名現場土質名_工学的地質区分名現場土質名記号", _borXmlV3.GansekiData(i).Kigou)
                    ' The inner Codes loop closes each code element before the group's
                    ' WriteEndElement runs. Moving either end call would attach later codes or
                    ' groups to the wrong parent.
                    For j As Integer = 0 To _borXmlV3.GansekiData(i).Groups.Count - 1
                        xw.WriteStartElement("工学的地質区分名現場土質名_岩石群")
                        xw.WriteElementString("工学的地質区分名現場土質名_岩石群コード", _borXmlV3.GansekiData(i).Groups(j).GroupCode)
                        For k As Integer = 0 To _borXmlV3.GansekiData(i).Groups(j).Codes.Count - 1
                            xw.WriteStartElement("工学的地質区分名現場土質名_岩石土コード")
                            xw.WriteElementString("工学的地質区分名現場土質名_岩相", _borXmlV3.GansekiData(i).Groups(j).Codes(k).RockFace)
                            xw.WriteElementString("工学的地質区分名現場土質名_岩石", _borXmlV3.GansekiData(i).Groups(j).Codes(k).Rock)
                            xw.WriteElementString("工学的地質区分名現場土質名_変成岩岩相", _borXmlV3.GansekiData(i).Groups(j).Codes(k).Meta_RockFace)
                            xw.WriteElementString("工学的地質区分名現場土質名_変成岩岩石", _borXmlV3.GansekiData(i).Groups(j).Codes(k).Meta_Rock)
                            xw.WriteEndElement()
                        Next
                        xw.WriteEndElement()
                    Next
                    xw.WriteEndElement()
                Next

                ' Colour entries carry only a bottom depth and a name. Like the other bottom-depth
                ' lists, the source order decides the output order, and nothing here sorts or
                ' checks the depths.
                For i As Integer = 0 To _borXmlV3.Shikityoudata.Count - 1
                    xw.WriteStartElement("色調")
                    xw.WriteElementString("色調_下端深度", _borXmlV3.Shikityoudata(i).Depth)
                    xw.WriteElementString("色調_色調名", _borXmlV3.Shikityoudata(i).Name)
                    xw.WriteEndElement()
                Next

                ' Observation records carry both top and bottom depths, while the 観察記事枠線 list
                ' below stores only bottom depths. The two lists are written independently and are
                ' not matched to each other.
                For i As Integer = 0 To _borXmlV3.Observationdata.Count - 1
                    xw.WriteStartElement("観察記事")
                    xw.WriteElementString("観察記事_上端深度", _borXmlV3.Observationdata(i).Upper_depth)
                    xw.WriteElementString("観察記事_下端深度", _borXmlV3.Observationdata(i).Lower_depth)
                    xw.WriteElementString("観察記事_記事", _borXmlV3.Observationdata(i).Record)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.ObservationLinedata.Count - 1
                    xw.WriteStartElement("観察記事枠線")
                    xw.WriteElementString("観察記事枠線_下端深度", _borXmlV3.ObservationLinedata(i).Lower_depth)
                    xw.WriteEndElement()
                Next

                ' Blow counts are copied unchanged, but each penetration value goes through ToUnit
                ' with factor 10 and no decimals. A stored "1.2" is written as "12", and a value
                ' that does not parse as a number becomes an empty element.
                For i As Integer = 0 To _borXmlV3.StandardPenetrationdata.Count - 1
                    xw.WriteStartElement("標準貫入試験")
                    xw.WriteElementString("標準貫入試験_開始深度", _borXmlV3.StandardPenetrationdata(i).Depth)
                    xw.WriteElementString("標準貫入試験_0_100打撃回数", _borXmlV3.StandardPenetrationdata(i).Hit0_10)
                    xw.WriteElementString("標準貫入試験_0_100貫入量", ToUnit(_borXmlV3.StandardPenetrationdata(i).Pene0_10, 10.0, 0))
                    xw.WriteElementString("標準貫入試験_100_200打撃回数", _borXmlV3.StandardPenetrationdata(i).Hit10_20)
                    xw.WriteElementString("標準貫入試験_100_200貫入量", ToUnit(_borXmlV3.StandardPenetrationdata(i).Pene10_20, 10.0, 0))
                    xw.WriteElementString("標準貫入試験_200_300打撃回数", _borXmlV3.StandardPenetrationdata(i).Hit20_30)
                    xw.WriteElementString("標準貫入試験_200_300貫入量", ToUnit(_borXmlV3.StandardPenetrationdata(i).Pene20_30, 10.0, 0))
                    ' The total blow count is taken from the source as stored; it is not summed
                    ' from the three partial counts written above.
                    xw.WriteElementString("標準貫入試験_合計打撃回数", _borXmlV3.StandardPenetrationdata(i).Hit)
                    xw.WriteElementString("標準貫入試験_合計貫入量", ToUnit(_borXmlV3.StandardPenetrationdata(i).Pene, 10.0, 0))
                    xw.WriteElementString("標準貫入試験_備考", _borXmlV3.StandardPenetrationdata(i).Remark)
                    xw.WriteEndElement()
                Next

                ' Detailed penetration data repeats the start depth and then writes one 打撃 element
                ' per entry in Detail. Unlike the summary above, these penetration and cumulative
                ' values are written without ToUnit scaling.
                For i As Integer = 0 To _borXmlV3.SPeneDetaildata.Count - 1
                    xw.WriteStartElement("標準貫入試験詳細データ")
                    xw.WriteElementString("標準貫入試験詳細データ_開始深度", _borXmlV3.SPeneDetaildata(i).Depth)
                    For j As Integer = 0 To _borXmlV3.SPeneDetaildata(i).Detail.Count - 1
                        xw.WriteStartElement("標準貫入試験詳細データ_打撃")
                        xw.WriteElementString("標準貫入試験詳細データ_打撃回数", _borXmlV3.SPeneDetaildata(i).Detail(j).Hitnum)
                        xw.WriteElementString("標準貫入試験詳細データ_貫入量", _borXmlV3.SPeneDetaildata(i).Detail(j).Pene)
                        xw.WriteElementString("標準貫入試験詳細データ_累積貫入量", _borXmlV3.SPeneDetaildata(i).Detail(j).AmountPene)
                        xw.WriteElementString("標準貫入試験詳細データ_備考", _borXmlV3.SPeneDetaildata(i).Detail(j).Remark)
                        xw.WriteEndElement()
                    Next
                    xw.WriteEndElement()
                Next

                ' Each Lugeon test is written with its test number, which the detail list below
                ' repeats to refer back to it.
                For i As Integer = 0 To _borXmlV3.Rujiondata.Count - 1
                    xw.WriteStartElement("ルジオン試験")
                    xw.WriteElementString("ルジオン試験_試験番号", _borXmlV3.Rujiondata(i).Num)
                    xw.WriteElementString("ルジオン試験_上端深度", _borXmlV3.Rujiondata(i).Upper_depth)
                    xw.WriteElementString("ルジオン試験_下端深度", _borXmlV3.Rujiondata(i).Lower_depth)
                    xw.WriteElementString("ルジオン試験_圧力管理方法コード", _borXmlV3.Rujiondata(i).KanriCode)
                    xw.WriteElementString("ルジオン試験_圧力管理方法", _borXmlV3.Rujiondata(i).KanriMothod)
                    xw.WriteElementString("ルジオン試験_圧力最大スケール", _borXmlV3.Rujiondata(i).MaxPressure)
                    xw.WriteElementString("ルジオン試験_注入量最大スケール", _borXmlV3.Rujiondata(i).MaxFilling)
                    xw.WriteElementString("ルジオン試験_圧力開始点", _borXmlV3.Rujiondata(i).StartPressure)
                    xw.WriteElementString("ルジオン試験_注入量開始点", _borXmlV3.Rujiondata(i).StartFilling)
                    xw.WriteElementString("ルジオン試験_ルジオン値区分", _borXmlV3.Rujiondata(i).Kubun)
                    xw.WriteElementString("ルジオン試験_ルジオン値", _borXmlV3.Rujiondata(i).Value)
                    xw.WriteElementString("ルジオン試験_限界圧力", _borXmlV3.Rujiondata(i).LimitedPressure)
                    xw.WriteEndElement()
                Next

                ' Detail rows are written as a flat list after all summary tests and refer to them
                ' only through the test number. Nothing here checks that a detail number matches a
                ' written test.
                For i As Integer = 0 To _borXmlV3.RujionDetaildata.Count - 1
                    xw.WriteStartElement("ルジオン試験詳細データ")
                    xw.WriteElementString("ルジオン試験詳細データ_試験番号", _borXmlV3.RujionDetaildata(i).Num)
                    xw.WriteElementString("ルジオン試験詳細データ_有効圧力", _borXmlV3.RujionDetaildata(i).Pressure)
                    xw.WriteElementString("ルジオン試験詳細データ_注入量", _borXmlV3.RujionDetaildata(i).Filling)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Densitydata.Count - 1
                    xw.WriteStartElement("相対密度稠度")
                    xw.WriteElementString("相対密度稠度_下端深度", _borXmlV3.Densitydata(i).Depth)
                    ' ToCodeV4Dd converts both the density code and the consistency code, widening
                    ' a single digit to two: "3" becomes "30". The state text next to each code is
                    ' copied unchanged.
                    xw.WriteElementString("相対密度_コード", ToCodeV4Dd(_borXmlV3.Densitydata(i).DensityCode))
                    xw.WriteElementString("相対密度_状態", _borXmlV3.Densitydata(i).DensityState)
                    xw.WriteElementString("相対稠度_コード", ToCodeV4Dd(_borXmlV3.Densitydata(i).ConsistencyCode))
                    xw.WriteElementString("相対稠度_状態", _borXmlV3.Densitydata(i).ConsistencyState)
                    xw.WriteEndElement()
                Next

                ' Each 判定表 list of code, symbol, class and explanation is written just before the
                ' depth list that uses its classes. The same pairing repeats below for core shape,
                ' crack state, weathering and hydrothermal alteration.
                For i As Integer = 0 To _borXmlV3.KounanListdata.Count - 1
                    xw.WriteStartElement("硬軟区分判定表")
                    xw.WriteElementString("硬軟区分判定表_コード", _borXmlV3.KounanListdata(i).Code)
                    xw.WriteElementString("硬軟区分判定表_記号", _borXmlV3.KounanListdata(i).Kigou)
                    xw.WriteElementString("硬軟区分判定表_区分", _borXmlV3.KounanListdata(i).Kubun)
                    xw.WriteElementString("硬軟区分判定表_説明", _borXmlV3.KounanListdata(i).Explain)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Kounandata.Count - 1
                    xw.WriteStartElement("硬軟区分")
                    xw.WriteElementString("硬軟区分_下端深度", _borXmlV3.Kounandata(i).Depth)
                    xw.WriteElementString("硬軟区分_硬軟区分", _borXmlV3.Kounandata(i).Kubun)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CoreKubunListdata.Count - 1
                    xw.WriteStartElement("ボーリングコアの形状区分判定表")
                    xw.WriteElementString("ボーリングコアの形状区分判定表_コード", _borXmlV3.CoreKubunListdata(i).Code)
                    xw.WriteElementString("ボーリングコアの形状区分判定表_記号", _borXmlV3.CoreKubunListdata(i).Kigou)
                    xw.WriteElementString("ボーリングコアの形状区分判定表_区分", _borXmlV3.CoreKubunListdata(i).Kubun)
                    xw.WriteElementString("ボーリングコアの形状区分判定表_説明", _borXmlV3.CoreKubunListdata(i).Explain)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CoreKubundata.Count - 1
                    xw.WriteStartElement("ボーリングコアの形状区分")
                    xw.WriteElementString("ボーリングコアの形状区分_下端深度", _borXmlV3.CoreKubundata(i).Depth)
                    xw.WriteElementString("ボーリングコアの形状区分_ボーリングコアの形状区分", _borXmlV3.CoreKubundata(i).Kubun)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CrackKubunListdata.Count - 1
                    xw.WriteStartElement("割れ目の状態区分判定表")
                    xw.WriteElementString("割れ目の状態区分判定表_コード", _borXmlV3.CrackKubunListdata(i).Code)
                    xw.WriteElementString("割れ目の状態区分判定表_記号", _borXmlV3.CrackKubunListdata(i).Kigou)
                    xw.WriteElementString("割れ目の状態区分判定表_区分", _borXmlV3.CrackKubunListdata(i).Kubun)
                    xw.WriteElementString("割れ目の状態区分判定表_説明", _borXmlV3.CrackKubunListdata(i).Explain)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CrackKubundata.Count - 1
                    xw.WriteStartElement("割れ目の状態区分")
                    xw.WriteElementString("割れ目の状態区分_下端深度", _borXmlV3.CrackKubundata(i).Depth)
                    xw.WriteElementString("割れ目の状態区分_割れ目の状態区分", _borXmlV3.CrackKubundata(i).Kubun)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.WeatherKubunListdata.Count - 1
                    xw.WriteStartElement("風化の程度区分判定表")
                    xw.WriteElementString("風化の程度区分判定表_コード", _borXmlV3.WeatherKubunListdata(i).Code)
                    xw.WriteElementString("風化の程度区分判定表_記号", _borXmlV3.WeatherKubunListdata(i).Kigou)
                    xw.WriteElementString("風化の程度区分判定表_区分", _borXmlV3.WeatherKubunListdata(i).Kubun)
                    xw.WriteElementString("風化の程度区分判定表_説明", _borXmlV3.WeatherKubunListdata(i).Explain)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.WeatherKubundata.Count - 1
                    xw.WriteStartElement("風化の程度区分")
                    xw.WriteElementString("風化の程度区分_下端深度", _borXmlV3.WeatherKubundata(i).Depth)
                    xw.WriteElementString("風化の程度区分_風化の程度区分", _borXmlV3.WeatherKubundata(i).Kubun)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.ChangeKubunListdata.Count - 1
                    xw.WriteStartElement("熱水変質の程度区分判定表")
                    xw.WriteElementString("熱水変質の程度区分判定表_コード", _borXmlV3.ChangeKubunListdata(i).Code)
                    xw.WriteElementString("熱水変質の程度区分判定表_記号", _borXmlV3.ChangeKubunListdata(i).Kigou)
                    xw.WriteElementString("熱水変質の程度区分判定表_区分", _borXmlV3.ChangeKubunListdata(i).Kubun)
                    xw.WriteElementString("熱水変質の程度区分判定表_説明", _borXmlV3.ChangeKubunListdata(i).Explain)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.ChangeKubundata.Count - 1
                    xw.WriteStartElement("熱水変質の程度区分")
                    xw.WriteElementString("熱水変質の程度区分_下端深度", _borXmlV3.ChangeKubundata(i).Depth)
                    xw.WriteElementString("熱水変質の程度区分_熱水変質の程度区分", _borXmlV3.ChangeKubundata(i).Kubun)
                    xw.WriteEndElement()
                Next

                ' ToCodeV4Htd converts the test method code. The method name, pattern and measured
                ' pressures and coefficients are written as stored.
                For i As Integer = 0 To _borXmlV3.HorizontalTestdata.Count - 1
                    xw.WriteStartElement("孔内載荷試験")
                    xw.WriteElementString("孔内載荷試験_試験深度", _borXmlV3.HorizontalTestdata(i).Depth)
                    ' The conversion compares exact two-character strings: "02" becomes "12", but
                    ' "2" matches nothing and yields an empty element.
                    xw.WriteElementString("孔内載荷試験_試験方法コード", ToCodeV4Htd(_borXmlV3.HorizontalTestdata(i).Code))
                    xw.WriteElementString("孔内載荷試験_試験方法", _borXmlV3.HorizontalTestdata(i).Method)
                    xw.WriteElementString("孔内載荷試験_載荷パターン", _borXmlV3.HorizontalTestdata(i).Pattern)
                    xw.WriteElementString("孔内載荷試験_初期圧", _borXmlV3.HorizontalTestdata(i).StartPressure)
                    xw.WriteElementString("孔内載荷試験_降伏圧", _borXmlV3.HorizontalTestdata(i).YieldPressure)
                    xw.WriteElementString("孔内載荷試験_変形係数", _borXmlV3.HorizontalTestdata(i).Deformation_Co)
                    xw.WriteElementString("孔内載荷試験_割線弾性係数", _borXmlV3.HorizontalTestdata(i).Secant_EL)
                    xw.WriteElementString("孔内載荷試験_接線弾性係数", _borXmlV3.HorizontalTestdata(i).Sangential_EL)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.HydraulicTestdata.Count - 1
                    xw.WriteStartElement("透水試験")
                    xw.WriteElementString("透水試験_上端深度", _borXmlV3.HydraulicTestdata(i).Upper_Depth)
                    xw.WriteElementString("透水試験_下端深度", _borXmlV3.HydraulicTestdata(i).Lower_Depth)
                    xw.WriteElementString("透水試験_試験コード", _borXmlV3.HydraulicTestdata(i).Code)
                    xw.WriteElementString("透水試験_試験方法", _borXmlV3.HydraulicTestdata(i).Method)
                    xw.WriteElementString("透水試験_透水係数", _borXmlV3.HydraulicTestdata(i).Hydraulic)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.PWaveTestdata.Count - 1
                    xw.WriteStartElement("P波試験")
                    xw.WriteElementString("P波試験_上端深度", _borXmlV3.PWaveTestdata(i).Upper_Depth)
                    xw.WriteElementString("P波試験_下端深度", _borXmlV3.PWaveTestdata(i).Lower_Depth)
                    xw.WriteElementString("P波試験_起振方式", _borXmlV3.PWaveTestdata(i).Method)
                    xw.WriteElementString("P波試験_速度", _borXmlV3.PWaveTestdata(i).Velocity)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.SWaveTestdata.Count - 1
                    xw.WriteStartElement("S波試験")
                    xw.WriteElementString("S波試験_上端深度", _borXmlV3.SWaveTestdata(i).Upper_Depth)
                    xw.WriteElementString("S波試験_下端深度", _borXmlV3.SWaveTestdata(i).Lower_Depth)
                    xw.WriteElementString("S波試験_起振方式", _borXmlV3.SWaveTestdata(i).Method)
                    xw.WriteElementString("S波試験_速度", _borXmlV3.SWaveTestdata(i).Velocity)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.AnotherTestdata.Count - 1
                    xw.WriteStartElement("その他原位置試験")
                    xw.WriteElementString("その他原位置試験_試験名", _borXmlV3.AnotherTestdata(i).TestName)
                    xw.WriteElementString("その他原位置試験_上端深度", _borXmlV3.AnotherTestdata(i).Upper_Depth)
                    xw.WriteElementString("その他原位置試験_下端深度", _borXmlV3.AnotherTestdata(i).Lower_Depth)
                    xw.WriteElementString("その他原位置試験_試験結果", _borXmlV3.AnotherTestdata(i).TestResult)
                    xw.WriteEndElement()
                Next

                ' Sampling entries write their depths, number and method first, then the list of
                ' test names.
                For i As Integer = 0 To _borXmlV3.Samplingdata.Count - 1
                    xw.WriteStartElement("試料採取")
                    xw.WriteElementString("試料採取_上端深度", _borXmlV3.Samplingdata(i).Upper_Depth)
                    xw.WriteElementString("試料採取_下端深度", _borXmlV3.Samplingdata(i).Lower_Depth)
                    xw.WriteElementString("試料採取_試料番号", _borXmlV3.Samplingdata(i).SamplingNum)
                    xw.WriteElementString("試料採取_採取方法コード", _borXmlV3.Samplingdata(i).Code)
                    xw.WriteElementString("試料採取_採取方法", _borXmlV3.Samplingdata(i).Method)
                    ' Each test name becomes its own 試料採取_試験名 element directly inside 試料採取, in
                    ' list order. An empty list leaves that element out.
                    For j As Integer = 0 To _borXmlV3.Samplingdata(i).TestName.Count - 1
                        xw.WriteElementString("試料採取_試験名", _borXmlV3.Samplingdata(i).TestName(j))
                    Next
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.GroundMaterialdata.Count - 1
                    xw.WriteStartElement("地盤材料の工学的分類")
                    xw.WriteElementString("地盤分類_下端深度", _borXmlV3.GroundMaterialdata(i).Lower_Depth)
                    xw.WriteElementString("地盤分類_工学的分類記号", _borXmlV3.GroundMaterialdata(i).Kigou)
                    xw.WriteEndElement()
                Next

                ' Geological age entries carry formation and metamorphic age bounds as stored
                ' strings; their values are neither compared nor validated.
                For i As Integer = 0 To _borXmlV3.GeologicalV3_data.Count - 1
                    xw.WriteStartElement("地質時代")
                    xw.WriteElementString("地質時代_上端深度", _borXmlV3.GeologicalV3_data(i).Upper_Depth)
                    xw.WriteElementString("地質時代_下端深度", _borXmlV3.GeologicalV3_data(i).Lower_Depth)
                    xw.WriteElementString("地質時代_地質時代名", _borXmlV3.GeologicalV3_data(i).Name)
                    xw.WriteElementString("地質時代_形成年代上限", _borXmlV3.GeologicalV3_data(i).Upper_Time)
                    xw.WriteElementString("地質時代_形成年代下限", _borXmlV3.GeologicalV3_data(i).Lower_Time)
                    xw.WriteElementString("地質時代_変成年代上限", _borXmlV3.GeologicalV3_data(i).Meta_Upper_Time)
                    xw.WriteElementString("地質時代_変成年代下限", _borXmlV3.GeologicalV3_data(i).Meta_Lower_Time)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Stratumdata.Count - 1
                    xw.WriteStartElement("地層岩体区分")
                    xw.WriteElementString("地層岩体区分_上端深度", _borXmlV3.Stratumdata(i).Upper_Depth)
                    xw.WriteElementString("地層岩体区分_下端深度", _borXmlV3.Stratumdata(i).Lower_Depth)
                    xw.WriteElementString("地層岩体区分_地層岩体名", _borXmlV3.Stratumdata(i).Name)
                    xw.WriteEndElement()
                Next

                ' Water level entries are written in source order, one element per measurement,
                ' with the drilling state code and its text side by side.
                For i As Integer = 0 To _borXmlV3.WaterLeveldata.Count - 1
                    xw.WriteStartElement("孔内水位")
                    xw.WriteElementString("孔内水位_測定年月日", _borXmlV3.WaterLeveldata(i).Day)
                    xw.WriteElementString("孔内水位_削孔状況コード", _borXmlV3.WaterLeveldata(i).EarthworkCode)
                    xw.WriteElementString("孔内水位_削孔状況", _borXmlV3.WaterLeveldata(i).Situation)
                    xw.WriteElementString("孔内水位_孔内水位", _borXmlV3.WaterLeveldata(i).WaterLevel)
                    xw.WriteElementString("孔内水位_水位種別備考", _borXmlV3.WaterLeveldata(i).Remark)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Earthworkdata.Count - 1
                    xw.WriteStartElement("削孔工程")
                    xw.WriteElementString("削孔工程_測定年月日", _borXmlV3.Earthworkdata(i).Day)
                    xw.WriteElementString("削孔工程_削孔深度", _borXmlV3.Earthworkdata(i).Depth)
                    xw.WriteElementString("削孔工程_ケーシング下端深度", _borXmlV3.Earthworkdata(i).Lower_Depth)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.PoreWalldata.Count - 1
                    xw.WriteStartElement("孔径孔壁保護")
                    xw.WriteElementString("孔径孔壁保護_下端深度", _borXmlV3.PoreWalldata(i).Lower_Depth)
                    xw.WriteElementString("孔径孔壁保護_孔径", _borXmlV3.PoreWalldata(i).PoreSize)
                    xw.WriteElementString("孔径孔壁保護_孔壁保護コード", _borXmlV3.PoreWalldata(i).Code)
                    xw.WriteElementString("孔径孔壁保護_孔壁保護方法", _borXmlV3.PoreWalldata(i).Method)
                    xw.WriteElementString("孔径孔壁保護_孔壁保護実施理由", _borXmlV3.PoreWalldata(i).Reason)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.DiggingVelocitydata.Count - 1
                    xw.WriteStartElement("削孔速度")
                    xw.WriteElementString("削孔速度_下端深度", _borXmlV3.DiggingVelocitydata(i).Lower_Depth)
                    xw.WriteElementString("削孔速度_削孔速度", _borXmlV3.DiggingVelocitydata(i).Velocity)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CoreTubedata.Count - 1
                    xw.WriteStartElement("コアチューブビット")
                    xw.WriteElementString("コアチューブビット_下端深度", _borXmlV3.CoreTubedata(i).Lower_Depth)
                    xw.WriteElementString("コアチューブビット_コアチューブ名", _borXmlV3.CoreTubedata(i).CoreTubeName)
                    xw.WriteElementString("コアチューブビット_ビット名", _borXmlV3.CoreTubedata(i).BitName)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.SupplyPressuredata.Count - 1
                    xw.WriteStartElement("給圧条件")
                    xw.WriteElementString("給圧条件_下端深度", _borXmlV3.SupplyPressuredata(i).Lower_Depth)
                    xw.WriteElementString("給圧条件_給圧", _borXmlV3.SupplyPressuredata(i).SupplyPressure)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Revolutiondata.Count - 1
                    xw.WriteStartElement("回転数")
                    xw.WriteElementString("回転数_下端深度", _borXmlV3.Revolutiondata(i).Lower_Depth)
                    xw.WriteElementString("回転数_回転数", _borXmlV3.Revolutiondata(i).Revolution)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CarryWaterdata.Count - 1
                    xw.WriteStartElement("送水条件")
                    xw.WriteElementString("送水条件_下端深度", _borXmlV3.CarryWaterdata(i).Lower_Depth)
                    xw.WriteElementString("送水条件_送水圧", _borXmlV3.CarryWaterdata(i).WaterPressure)
                    xw.WriteElementString("送水条件_送水量", _borXmlV3.CarryWaterdata(i).CarryWater)
                    xw.WriteElementString("送水条件_排水量", _borXmlV3.CarryWaterdata(i).Drainage)
                    xw.WriteElementString("送水条件_送水種類コード", _borXmlV3.CarryWaterdata(i).Code)
                    xw.WriteElementString("送水条件_送水種類", _borXmlV3.CarryWaterdata(i).Type)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.FaultKubundata.Count - 1
                    xw.WriteStartElement("断層破砕帯区分")
                    xw.WriteElementString("断層破砕帯区分_上端深度", _borXmlV3.FaultKubundata(i).Upper_Depth)
                    xw.WriteElementString("断層破砕帯区分_下端深度", _borXmlV3.FaultKubundata(i).Lower_Depth)
                    xw.WriteElementString("断層破砕帯区分_性状コード", _borXmlV3.FaultKubundata(i).AspectCode)
                    xw.WriteElementString("断層破砕帯区分_性状", _borXmlV3.FaultKubundata(i).Aspect)
                    xw.WriteElementString("断層破砕帯区分_備考", _borXmlV3.FaultKubundata(i).Remark)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.CoreRecoverydata.Count - 1
                    xw.WriteStartElement("コア採取率")
                    xw.WriteElementString("コア採取率_下端深度", _borXmlV3.CoreRecoverydata(i).Lower_Depth)
                    xw.WriteElementString("コア採取率_採取率", _borXmlV3.CoreRecoverydata(i).Recovery)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.MaxCoreLengthdata.Count - 1
                    xw.WriteStartElement("最大コア長")
                    xw.WriteElementString("最大コア長_下端深度", _borXmlV3.MaxCoreLengthdata(i).Lower_Depth)
                    xw.WriteElementString("最大コア長_コア長", _borXmlV3.MaxCoreLengthdata(i).CoreLength)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.RQDdata.Count - 1
                    xw.WriteStartElement("RQD")
                    xw.WriteElementString("RQD_下端深度", _borXmlV3.RQDdata(i).Lower_Depth)
                    xw.WriteElementString("RQD_RQD", _borXmlV3.RQDdata(i).RQD)
                    xw.WriteEndElement()
                Next

                ' Rock grade tables write all item names first, then one 判定 element per judgement.
                ' Each judgement holds a code, a symbol and as many 説明 elements as its Explain
                ' list has entries. The loop order here is the element order in the output.
                For i As Integer = 0 To _borXmlV3.RockGradeListdata.Count - 1
                    xw.WriteStartElement("岩級区分判定表")
                    For j As Integer = 0 To _borXmlV3.RockGradeListdata(i).Koumoku.Count - 1
                        xw.WriteElementString("岩級区分判定表_項目名", _borXmlV3.RockGradeListdata(i).Koumoku(j))
                    Next
                    For k As Integer = 0 To _borXmlV3.RockGradeListdata(i).CallData.Count - 1
                        xw.WriteStartElement("岩級区分判定表_判定")
                        xw.WriteElementString("岩級区分判定表_コード", _borXmlV3.RockGradeListdata(i).CallData(k).Code)
                        xw.WriteElementString("岩級区分判定表_記号", _borXmlV3.RockGradeListdata(i).CallData(k).Kigou)
                        For l As Integer = 0 To _borXmlV3.RockGradeListdata(i).CallData(k).Explain.Count - 1
                            xw.WriteElementString("岩級区分判定表_説明", _borXmlV3.RockGradeListdata(i).CallData(k).Explain(l))
                        Next
                        xw.WriteEndElement()
                    Next
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.RockGradedata.Count - 1
                    xw.WriteStartElement("岩級区分")
                    xw.WriteElementString("岩級区分_下端深度", _borXmlV3.RockGradedata(i).Lower_Depth)
                    xw.WriteElementString("岩級区分_岩級区分", _borXmlV3.RockGradedata(i).Kubun)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.PoreCanaldata.Count - 1
                    xw.WriteStartElement("保孔管")
                    xw.WriteElementString("保孔管_下端深度", _borXmlV3.PoreCanaldata(i).Lower_Depth)
                    xw.WriteElementString("保孔管_種別コード", _borXmlV3.PoreCanaldata(i).Code)
                    xw.WriteElementString("保孔管_備考", _borXmlV3.PoreCanaldata(i).Remark)
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.Measurementdata.Count - 1
                    xw.WriteStartElement("計測機器")
                    xw.WriteElementString("計測機器_上端深度", _borXmlV3.Measurementdata(i).Upper_Depth)
                    xw.WriteElementString("計測機器_下端深度", _borXmlV3.Measurementdata(i).Lower_Depth)
                    xw.WriteElementString("計測機器_機器種別", _borXmlV3.Measurementdata(i).Type)
                    xw.WriteElementString("計測機器_備考", _borXmlV3.Measurementdata(i).Remark)
                    xw.WriteEndElement()
                Next

                ' Each tracer logging entry writes its fixed fields before the repeated
                ' measurement times.
                For i As Integer = 0 To _borXmlV3.GWaterLoggingdata.Count - 1
                    xw.WriteStartElement("トレーサーによる地下水流動層検層")
                    xw.WriteElementString("トレーサーによる地下水流動層検層_検層番号", _borXmlV3.GWaterLoggingdata(i).No)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_上端深度", _borXmlV3.GWaterLoggingdata(i).Upper_Depth)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_下端深度", _borXmlV3.GWaterLoggingdata(i).Lower_Depth)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_削孔深度", _borXmlV3.GWaterLoggingdata(i).EarthworkDepth)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_孔内水位", _borXmlV3.GWaterLoggingdata(i).WaterLevel)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_検層方法コード", _borXmlV3.GWaterLoggingdata(i).Code)
                    xw.WriteElementString("トレーサーによる地下水流動層検層_電解質溶液濃度", _borXmlV3.GWaterLoggingdata(i).Concentration)
                    ' Times becomes repeated 測定時間 elements, one per entry in list order.
                    For j As Integer = 0 To _borXmlV3.GWaterLoggingdata(i).Times.Count - 1
                        xw.WriteElementString("トレーサーによる地下水流動層検層_測定時間", _borXmlV3.GWaterLoggingdata(i).Times(j))
                    Next
                    xw.WriteEndElement()
                Next

                ' Detail rows link back to the logging entries above only through their 検層番号, and
                ' they are written as a separate flat list.
                For i As Integer = 0 To _borXmlV3.GWaterLoggingDetaildata.Count - 1
                    xw.WriteStartElement("トレーサーによる地下水流動層検層詳細データ")
                    xw.WriteElementString("トレーサーによる地下水流動層検層詳細データ_検層番号", _borXmlV3.GWaterLoggingDetaildata(i).No)
                    xw.WriteElementString("トレーサーによる地下水流動層検層詳細データ_測定深度", _borXmlV3.GWaterLoggingDetaildata(i).Depth)
                    For j As Integer = 0 To _borXmlV3.GWaterLoggingDetaildata(i).ResistanceValues.Count - 1
                        ' Each resistance value is multiplied by 0.01 and rounded to a whole
                        ' number through ToUnit, so "1234" is written as "12". A non-numeric value
                        ' becomes an empty element.
                        xw.WriteElementString("トレーサーによる地下水流動層検層詳細データ_比抵抗値", ToUnit(_borXmlV3.GWaterLoggingDetaildata(i).ResistanceValues(j), 0.01, 0))
                    Next
                    xw.WriteEndElement()
                Next

                For i As Integer = 0 To _borXmlV3.GWaterLoggingResultdata.Count - 1
                    xw.WriteStartElement("トレーサーによる地下水流動層検層判定結果")
                    xw.WriteElementString("トレーサーによる地下水流動層検層判定結果_上端深度", _borXmlV3.GWaterLoggingResultdata(i).Upper_Depth)
                    xw.WriteElementString("トレーサーによる地下水流動層検層判定結果_下端深度", _borXmlV3.GWaterLoggingResultdata(i).Lower_Depth)
                    xw.WriteElementString("トレーサーによる地下水流動層検層判定結果_地下水流動層検層結果", _borXmlV3.GWaterLoggingResultdata(i).Result)
                    xw.WriteEndElement()
                Next

                ' Remarks are the last structured section inside コア情報. Only the free-information
                ' fragments follow them.
                For i As Integer = 0 To _borXmlV3.Remarkdata.Count - 1
                    xw.WriteStartElement("備考")
                    xw.WriteElementString("備考_タイトル", _borXmlV3.Remarkdata(i).Title)
                    xw.WriteElementString("備考_上端深度", _borXmlV3.Remarkdata(i).Upper_Depth)
                    xw.WriteElementString("備考_下端深度", _borXmlV3.Remarkdata(i).Lower_Depth)
                    xw.WriteElementString("備考_備考内容", _borXmlV3.Remarkdata(i).Content)
                    xw.WriteEndElement()
                Next

                ' フリー情報を(再現できるものは)追記する。
                For i As Integer = 0 To _borXmlV3.Freedata.Count - 1
                    ' WriteRaw copies each string verbatim with no escaping or checking, so every
                    ' entry must already be well-formed element content; a stray "<" or "&" would
                    ' make the whole file malformed. The leading vbCrLf starts each fragment on
                    ' its own line, because raw text gets no indentation from the writer.
                    xw.WriteRaw(vbCrLf & "<フリー情報>" & _borXmlV3.Freedata(i) & "</フリー情報>")
                Next

                ' Closes コア情報. The next call closes the root ボーリング情報, after which the document is
                ' complete.
                xw.WriteEndElement()

                ' The root must be the last element closed. Disposing the writer at End Using then
                ' flushes the remaining output to the file.
                xw.WriteEndElement()

            End Using

        Catch ex As System.Text.EncoderFallbackException
            ' The message names the character the encoder could not represent, taken from
            ' CharUnknown, and asks the user to pick another character. The export returns False,
            ' and the partly written file remains.
            errormess = "下記の文字はボーリング交換用データの文字コードであるshift-jisに変換できません。"
            errormess += vbLf
            errormess += "・" & ex.CharUnknown
            errormess += vbLf & vbLf
            errormess += "別の文字をご利用ください。"
            Return False
        Catch ex As Exception
            ' Any other failure, such as an unwritable path or a Nothing value met while reading
            ' the source, is reported with the exception's own message.
            errormess = ex.Message
            Return False
        End Try

        ' Reached only when every element was written and the writer was disposed without an
        ' exception.
        Return True

    End Function

    ''' <summary>
    ''' Maps the single-digit diagram style code to its two-digit form: "1" gives "11", "2" gives
    ''' "21", "3" gives "31" and "9" gives "99". Any other input returns an empty string, including
    ''' an empty string or Nothing.
    ''' </summary>
    Private Function ToCodeV4Bbd(ByVal codeV3 As String)

        If codeV3 = "1" Then
            Return "11"
        ElseIf codeV3 = "2" Then
            Return "21"
        ElseIf codeV3 = "3" Then
            Return "31"
        ElseIf codeV3 = "9" Then
            Return "99"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Maps density or consistency codes "0" to "5" to two digits by appending a zero, so "4" gives
    ''' "40", and maps "9" to "99". Anything else returns an empty string, including "6" or an
    ''' already two-digit "10".
    ''' </summary>
    Private Function ToCodeV4Dd(ByVal codeV3 As String)

        If codeV3 = "0" Then
            Return "00"
        ElseIf codeV3 = "1" Then
            Return "10"
        ElseIf codeV3 = "2" Then
            Return "20"
        ElseIf codeV3 = "3" Then
            Return "30"
        ElseIf codeV3 = "4" Then
            Return "40"
        ElseIf codeV3 = "5" Then
            Return "50"
        ElseIf codeV3 = "9" Then
            Return "99"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Maps loading test codes "01", "02" and "03" to "11", "12" and "13", and keeps "99". The
    ''' comparison is by exact string, so single-digit or space-padded input returns an empty
    ''' string.
    ''' </summary>
    Private Function ToCodeV4Htd(ByVal codeV3 As String)

        If codeV3 = "01" Then
            Return "11"
        ElseIf codeV3 = "02" Then
            Return "12"
        ElseIf codeV3 = "03" Then
            Return "13"
        ElseIf codeV3 = "99" Then
            Return "99"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' 指定された数値を指定された単位に変換する
    ''' </summary>
    ''' <param name="val"></param>
    ''' <param name="coef">変換係数</param>
    ''' <param name="digit">小数点以下の桁数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToUnit(ByVal val As String, ByVal coef As Double, ByVal digit As Integer) As String
        ' Stays empty when digit is not 0, 1 or 2, so such a call returns an empty string even for
        ' a valid number. Every call in Save passes 0.
        Dim res As String = ""
        Dim dval As Double

        ' Parsing uses the current culture's number format. Empty, Nothing or non-numeric input
        ' returns an empty string, which the callers write as an empty element.
        If Not Double.TryParse(val, dval) Then
            Return ""
        End If

        ' Scaling happens before rounding. With coef 10 and digit 0, "3.27" becomes 32.7 and is
        ' then formatted as "33".
        dval *= coef

        ' The custom formats "0", "0.0" and "0.00" round to zero, one or two decimals, use the
        ' current culture's decimal separator and add no thousands separator.
        If digit = 0 Then
            res = dval.ToString("0")
        ElseIf digit = 1 Then
            res = dval.ToString("0.0")
        ElseIf digit = 2 Then
            res = dval.ToString("0.00")
        End If

        ' The result is always text, so callers can pass it straight to WriteElementString.
        Return res

    End Function

End Class
End Namespace
