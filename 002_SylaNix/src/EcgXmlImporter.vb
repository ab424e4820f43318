' Reads an ECG description from an XML text file and turns it into a DocumentInfo holding patient
' header fields, a start time, sampling rates, two sets of channel sample sequences, timing and
' margin values, and amplitude annotations. LoadEcg drives the whole import. It builds
' namespace-prefixed XPath queries through getPathFor, GetSingleNode and GetNodeList, walks the
' matched nodes by fixed child positions with getValue and the three parseSeq overloads, and hands
' amplitude nodes to ReadAmplitudeCodes. Sample sequences are first kept as space-separated
' strings on ChannelEntry objects, and BuildSampleArrays, called last, converts them into Short
' arrays. Several derived values depend on the order of the annotation nodes, because later nodes
' read what earlier ones stored.
Option Strict Off
Option Explicit On


Imports System.Xml
Imports System.Text
Imports System.Text.RegularExpressions

Public Module EcgXmlImporter


#Region "XML_Reading"
    ' == LoadEcg ==================================================================================
    ' = Reads the given XML file and fills a DocumentInfo object with its values =
    ' =============================================================================================

    Public Function LoadEcg(ByVal fileName As String) As DocumentInfo
        Dim xmlECG As New XmlDocument
        Dim xmlhead As XmlNode
        Dim nsmgr As XmlNamespaceManager
        Dim strStartPath As String
        Dim ecg As DocumentInfo
        Dim xmlItem As XmlNode
        ' The marker test below is a plain, case-sensitive substring search over the whole text.
        ' The marker may therefore appear anywhere, even inside a comment or a value, and no XML
        ' is parsed before it passes.
        Dim head_Ident = "ECGCard"
        Dim strContent As String
        Dim nsURI As String

        ' LoadXml later parses an already decoded string, so the encoding named in the XML
        ' declaration plays no part; decoding rests on the encoding handed to ReadTextFile.
        strContent = SystemHelpers.ReadTextFile(fileName, System.Text.Encoding.Default, String.Empty)


        ' Extra Überprüfung des Dateiinhalts mit head_Ident
        If Not strContent.Contains(head_Ident) Then
            ' A file without the marker is rejected after a message box and Nothing is returned,
            ' so every caller must check for Nothing before using the result.
            MsgBox(StringLookup.LookupString(-1790737743), MsgBoxStyle.OkOnly)
            Return Nothing
        End If


        ' LoadXml throws an XmlException for malformed text, and nothing in this function catches
        ' it, so it reaches the caller.
        xmlECG.LoadXml(strContent)
        ecg = New DocumentInfo
        ' Every element step built by getPathFor carries one prefix, bound here to the root
        ' element's namespace URI, so the queries only match elements in that same namespace.
        nsURI = xmlECG.DocumentElement.NamespaceURI
        nsmgr = New XmlNamespaceManager(xmlECG.NameTable)
        nsmgr.AddNamespace(StringLookup.LookupString(-1790737782), nsURI)
        strStartPath = StringLookup.LookupString(-1790737789)


        ' == Get the doc header ==================================================================================

        xmlhead = GetSingleNode(xmlECG, strStartPath, nsmgr, StringLookup.LookupString(-1790737782))

        ' The header node is only tested for existence. The patient fields below are queried from
        ' the document with their own paths, not read from xmlhead.
        If Not xmlhead Is Nothing Then
            ' Any exception inside this block ends the header reading silently. Fields already set
            ' are kept, those after it stay unset, and the rest of the import goes on.
            Try
                ' == patientName ==rem
                xmlItem = GetSingleNode(xmlECG, strStartPath + "patient/name", nsmgr, StringLookup.LookupString(-1790737782))
                If Not xmlItem Is Nothing Then
                    ' Under the default PreserveWhitespace setting, LoadXml drops whitespace-only
                    ' text, so indentation does not count as a child. With two children the last
                    ' comes first: children "A" then "B" give "B A". Any other count takes all
                    ' inner text as it stands.
                    If xmlItem.ChildNodes.Count = 2 Then ' e.g. given and family name
                        ecg.patientName = xmlItem.LastChild.InnerText.Trim + " " + xmlItem.FirstChild.InnerText.Trim
                    Else
                        ecg.patientName = xmlItem.InnerText.Trim
                    End If
                End If

                ' == patientBirth ==rem
                xmlItem = GetSingleNode(xmlECG, strStartPath + "patient/birthTime", nsmgr, StringLookup.LookupString(-1790737782))
                ' A missing birthTime or gender element leaves only that field unset.
                If Not xmlItem Is Nothing AndAlso xmlItem.Attributes.Count > 0 Then
                    ' If "code" is missing but another attribute is present, Attributes("code") is
                    ' Nothing and .Value throws, which the Try above catches.
                    ecg.patientBirth = xmlItem.Attributes("code").Value
                End If

                ' == patientSex ==rem
                xmlItem = GetSingleNode(xmlECG, strStartPath + "patient/administrativeGenderCode", nsmgr, StringLookup.LookupString(-1790737782))
                If Not xmlItem Is Nothing AndAlso xmlItem.Attributes.Count > 0 Then
                    ecg.patientSex = xmlItem.Attributes(StringLookup.LookupString(-1790737996)).Value
                End If

            Catch ex As Exception
            End Try
        End If


        ' == Starttime ==rem
        ecg.Info = New SignalParameters
        ' Info has just been created, so every value in it starts at its default zero or Nothing
        ' until a node below sets it.
        xmlItem = GetSingleNode(xmlECG, StringLookup.LookupString(-1790738012), nsmgr, StringLookup.LookupString(-1790737782))
        If Not xmlItem Is Nothing Then
            ' This read sits outside any Try, so a matched node without a "value" attribute throws
            ' out of LoadEcg.
            If xmlItem.Attributes("value").Value <> String.Empty Then
                ' At most the first 14 characters; a shorter value, such as a date alone, is kept
                ' whole.
                ecg.Info.StartTime = Left(xmlItem.Attributes("value").Value, 14)
            End If
        End If


        ' == Leads ==rem
        strStartPath = StringLookup.LookupString(-1790738085)
        Dim leads As XmlNodeList = GetNodeList(xmlECG, strStartPath, nsmgr, StringLookup.LookupString(-1790737782))
        Dim lead As System.Xml.XmlNode
        Dim elem_sl As ChannelEntry
        Dim elem_scale As XmlNode
        Dim chDefinition As XmlNode
        Dim chValues As XmlNode

        ' Both lists are created fresh on each call. One ChannelEntry is added per lead that
        ' carries a recognised channel code, in document order, and that order becomes the index
        ' used by BuildSampleArrays.
        ecg.wichtig_ch = New List(Of ChannelEntry)
        ' SelectNodes yields an empty list when nothing matches, and then the loop does not run.
        For i = 0 To leads.Count - 1
            lead = leads.Item(i)
            ' Only leads whose first child has the expected element name are read, and the name
            ' check needs that first child to exist.
            If Not lead Is Nothing AndAlso lead.FirstChild.Name = StringLookup.LookupString(-1790738148) Then
                'get the values...
                chDefinition = Nothing
                chValues = Nothing
                ' If a lead holds several "code" or "value" children, the last of each wins.
                For Each subNode As XmlNode In lead.FirstChild.ChildNodes
                    If subNode.Name = "code" Then
                        chDefinition = subNode
                    End If
                    If subNode.Name = "value" Then
                        chValues = subNode
                    End If
                Next

                If Not chDefinition Is Nothing AndAlso Not chValues Is Nothing Then
                    elem_scale = chDefinition.Attributes("code")
                    ' A sampling entry produces no ChannelEntry. It only sets Info.Channel, and
                    ' only when the last child of the value node is named "head".
                    If elem_scale.Value.Contains("Sampling_Length=") Then 'Samplingtime
                        If chValues.LastChild.Name = "head" Then
                            ' The number is read with the invariant culture whatever the machine's:
                            ' "0.002" s gives 1 / 0.002 = 500 per second, and 2 ms gives 1000 / 2.
                            ecg.Info.Channel = CInt(1 / (Double.Parse(chValues.LastChild.Attributes("value").Value, Globalization.CultureInfo.InvariantCulture)))
                            ' For "ms" the result of the line above is replaced, so with 2 ms its
                            ' CInt(0.5) = 0 is overwritten. A value of zero gives an infinite
                            ' quotient, and CInt then throws an OverflowException.
                            If chValues.LastChild.Attributes("unit").Value = "ms" Then
                                ecg.Info.Channel = CInt(1000 / Double.Parse(chValues.LastChild.Attributes("value").Value, Globalization.CultureInfo.InvariantCulture))
                            End If
                        End If
                    ElseIf elem_scale.Value.Contains(StringLookup.LookupString(-1790738210)) Then
                        elem_sl = New ChannelEntry
                        ' The ID is the code text with a StringLookup token removed and the
                        ' surrounding spaces trimmed.
                        elem_sl.sh_ID = elem_scale.Value.Replace(StringLookup.LookupString(-1790738227), String.Empty).Trim
                        For Each sub_Node As XmlNode In chValues.ChildNodes
                            ' Every lead's interval overwrites the same SampleRate, so the last
                            ' non-empty one in document order is kept for the whole record.
                            If sub_Node.Name = "sampleInterval" AndAlso sub_Node.Attributes("value").Value <> String.Empty Then
                                ' Read the same way, an interval of "2" gives 1000 / 2 = 500.
                                ecg.Info.SampleRate = CInt(1000 / (Double.Parse(sub_Node.Attributes("value").Value, Globalization.CultureInfo.InvariantCulture)))
                            ElseIf sub_Node.Name = "digits" Then
                                ' Example: digits "12, -3" followed by a line break and "4" become
                                ' "12 -3 4", and Split(" ") counts 3 samples. Empty digits become
                                ' "", which Split still counts as one sample.
                                elem_sl.sh_ChPara = parseSeq(sub_Node.InnerText.Trim)
                                elem_sl.sh_SamplesCount = elem_sl.sh_ChPara.Split(" ").Length
                            End If
                        Next
                        ' The entry is added even when no "digits" child was found, and its sample
                        ' string is then left unset.
                        ecg.wichtig_ch.Add(elem_sl)
                    End If
                End If
            End If
        Next


        ' == second lead sequences ==rem
        strStartPath = StringLookup.LookupString(-1790738274)
        leads = GetNodeList(xmlECG, strStartPath, nsmgr, StringLookup.LookupString(-1790737782))

        ' This second list is paired with wichtig_ch by position only: its entry i is converted
        ' only while i is below the wichtig_ch count.
        ecg.wichtig_sh = New List(Of ChannelEntry)
        For i = 0 To leads.Count - 1
            lead = leads.Item(i)
            elem_sl = Nothing
            ' Here only the first grandchild is checked for the code, and the samples come from
            ' the children of the last grandchild. No sampling interval is read for these
            ' sequences.
            If Not lead Is Nothing AndAlso Not lead.FirstChild.FirstChild Is Nothing AndAlso lead.FirstChild.FirstChild.Name = "code" Then
                elem_scale = lead.FirstChild.FirstChild.Attributes("code")
                If elem_scale.Value.Contains(StringLookup.LookupString(-1790738210)) Then
                    elem_sl = New ChannelEntry
                    elem_sl.sh_ID = elem_scale.Value.Replace(StringLookup.LookupString(-1790738227), String.Empty).Trim
                    For Each sub_Node As XmlNode In lead.FirstChild.LastChild.ChildNodes
                        If sub_Node.Name = "digits" Then
                            elem_sl.sh_ChPara = parseSeq(sub_Node.InnerText.Trim)
                            elem_sl.sh_SamplesCount = elem_sl.sh_ChPara.Split(" ").Length
                        End If
                    Next
                    ecg.wichtig_sh.Add(elem_sl)
                End If
            End If
        Next


        ' == more infos ==rem
        strStartPath = StringLookup.LookupString(-1790738376)
        leads = GetNodeList(xmlECG, strStartPath, nsmgr, StringLookup.LookupString(-1790737782))
        Dim nodename As String
        Dim tmp As String

        For i = 0 To leads.Count - 1
            lead = leads.Item(i)
            tmp = String.Empty
            ' getValue gives the code that picks the branch below, and a node whose code matches
            ' none of them is ignored.
            nodename = getValue(lead)
            If nodename = StringLookup.LookupString(-1790736424) Then
                tmp = parseSeq(lead)
                ' Integer.Parse uses the current culture and accepts only whole numbers. A value
                ' such as "12.5" therefore throws a FormatException that is not caught here, and
                ' the same holds for every Integer.Parse in this loop.
                If tmp <> String.Empty Then ecg.Info.RightMargin = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736448) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then
                    ecg.Info.TopMargin = Integer.Parse(tmp)
                Else
                    ' The fallback re-reads Width and EndIndex from the child entries only if an
                    ' earlier node left one of them at zero; otherwise the stored values are used.
                    ' Example: Width 120 and EndIndex 80 give TopMargin 40.
                    If ecg.Info.Width = 0 OrElse ecg.Info.EndIndex = 0 Then
                        For Each elem As XmlNode In lead.FirstChild.ChildNodes
                            If elem.Name <> StringLookup.LookupString(-1790736471) Then Continue For
                            tmp = parseSeq(elem, StringLookup.LookupString(-1790736487))
                            If getValue(elem) = StringLookup.LookupString(-1790736489) AndAlso tmp <> String.Empty Then
                                ecg.Info.EndIndex = Integer.Parse(tmp)
                            ElseIf getValue(elem) = StringLookup.LookupString(-1790736516) AndAlso tmp <> String.Empty Then
                                ecg.Info.Width = Integer.Parse(tmp)
                            End If
                        Next
                    End If
                    ecg.Info.TopMargin = ecg.Info.Width - ecg.Info.EndIndex
                End If

            ElseIf nodename = StringLookup.LookupString(-1790736549) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then ecg.Info.BottomMargin = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736575) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then
                    ecg.Info.QT = Integer.Parse(tmp)
                Else
                    ' Same pattern for QT: if LeftMargin is 500 and Width is 100, QT becomes 400.
                    If ecg.Info.Width = 0 OrElse ecg.Info.LeftMargin = 0 Then
                        For Each elem As XmlNode In lead.FirstChild.ChildNodes
                            If elem.Name <> StringLookup.LookupString(-1790736471) Then Continue For
                            If getValue(elem) = StringLookup.LookupString(-1790736516) Then
                                tmp = parseSeq(elem, StringLookup.LookupString(-1790736487))
                                ecg.Info.Width = Integer.Parse(tmp)
                            ElseIf getValue(elem) = StringLookup.LookupString(-1790736594) Then
                                tmp = parseSeq(elem, StringLookup.LookupString(-1790736617))
                                ecg.Info.LeftMargin = Integer.Parse(tmp)
                            End If
                        Next
                    End If
                    ecg.Info.QT = ecg.Info.LeftMargin - ecg.Info.Width
                End If

            ElseIf nodename = StringLookup.LookupString(-1790736489) Then
                tmp = parseSeq(lead, StringLookup.LookupString(-1790736487))
                If tmp <> String.Empty Then ecg.Info.EndIndex = Integer.Parse(tmp)
                tmp = parseSeq(lead, StringLookup.LookupString(-1790736617))
                If tmp <> String.Empty Then ecg.Info.SampleCount = Integer.Parse(tmp)
                ' The RightMargin derived here replaces any value an earlier RightMargin node
                ' stored, and a later such node replaces it in turn, so the result follows node
                ' order. Example: SampleCount 5000 and EndIndex 4600 give 400.
                If ecg.Info.EndIndex <> 0 AndAlso ecg.Info.SampleCount <> 0 Then ecg.Info.RightMargin = ecg.Info.SampleCount - ecg.Info.EndIndex

            ElseIf nodename = StringLookup.LookupString(-1790736516) Then
                tmp = parseSeq(lead, StringLookup.LookupString(-1790736487))
                If tmp <> String.Empty Then ecg.Info.Width = Integer.Parse(tmp)
                tmp = parseSeq(lead, StringLookup.LookupString(-1790736617))
                If tmp <> String.Empty Then ecg.Info.Height = Integer.Parse(tmp)
                ' BottomMargin follows the same order rule: Height 300 and Width 250 give 50.
                If ecg.Info.Width <> 0 AndAlso ecg.Info.Height <> 0 Then ecg.Info.BottomMargin = ecg.Info.Height - ecg.Info.Width

            ElseIf nodename = StringLookup.LookupString(-1790736594) Then
                tmp = parseSeq(lead, StringLookup.LookupString(-1790736617))
                If tmp <> String.Empty Then ecg.Info.LeftMargin = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736638) Then
                tmp = parseSeq(lead, "value")
                If tmp <> String.Empty Then ecg.Info.RRInterval = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736661) Then
                tmp = parseSeq(lead)
                ' CShort throws an OverflowException for values above 32767.
                If tmp <> String.Empty Then ecg.Info.HeartRate = CShort(Integer.Parse(tmp))

            ElseIf nodename = StringLookup.LookupString(-1790736688) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then
                    ecg.Info.QTc = Integer.Parse(tmp)
                Else
                    ' iPPTime takes two successive matching values and keeps their difference, so
                    ' 250 then 1050 give 800. A first value of 0 leaves iPPTime at 0, and the next
                    ' value is then taken as a new first value.
                    Dim iPPTime = 0
                    For Each elem As XmlNode In lead.FirstChild.ChildNodes
                        If elem.Name <> StringLookup.LookupString(-1790736471) Then Continue For
                        If getValue(elem) = StringLookup.LookupString(-1790736638) Then
                            tmp = getValue(elem.FirstChild.LastChild)
                            If tmp = StringLookup.LookupString(-1790736706) Then
                                tmp = parseSeq(elem.FirstChild.LastChild, "value")
                                If tmp <> String.Empty Then
                                    If iPPTime = 0 Then
                                        iPPTime = Integer.Parse(tmp)
                                    Else
                                        iPPTime = Integer.Parse(tmp) - iPPTime
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' / is floating-point division, so 800 gives 60 / 0.8 = 75. HeartRate is only
                    ' derived if no earlier node set it.
                    If ecg.Info.HeartRate = 0 AndAlso iPPTime > 0 Then ecg.Info.HeartRate = CShort(60 / (iPPTime / 1000))
                    ' Example: QT 400 and iPPTime 800 give 400 / sqrt(0.8), which CInt
                    ' rounds to 447.
                    If ecg.Info.QT <> 0 AndAlso iPPTime > 0 Then ecg.Info.QTc = CInt(ecg.Info.QT / Math.Sqrt(iPPTime / 1000))
                End If

            ElseIf nodename = StringLookup.LookupString(-1790736730) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then ecg.Info.Interval = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736766) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then ecg.Info.Delay = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736788) Then
                tmp = parseSeq(lead)
                If tmp <> String.Empty Then ecg.Info.Timeout = Integer.Parse(tmp)

            ElseIf nodename = StringLookup.LookupString(-1790736824) Then
                ' ReadAmplitudeCodes appends to ex_codes, which nothing in this module creates, so
                ' the DocumentInfo must already hold that list.
                Call ReadAmplitudeCodes(ecg, lead)

            End If
        Next

        ' Fallback after all nodes are read: 60 / HeartRate is the interval in seconds. Example:
        ' HeartRate 75 gives 0.8 s, and QT 400 gives 447.
        If ecg.Info.QTc = 0 AndAlso ecg.Info.QT <> 0 AndAlso ecg.Info.HeartRate > 10 Then ecg.Info.QTc = CInt(ecg.Info.QT / Math.Sqrt(60 / ecg.Info.HeartRate))

        ' Conversion runs only after both lists are complete, because it sizes its arrays from
        ' them.
        Call BuildSampleArrays(ecg)

        Return ecg
    End Function

    ''' <summary>
    ''' Walks the children of the node's first child and keeps each one that has the annotation
    ''' element name and whose first inner code is one of the two amplitude codes. N_AmpIndex starts
    ''' at 0 on every call, so entries from a second amplitude node are again numbered from 1.
    ''' </summary>
    Private Sub ReadAmplitudeCodes(ByVal newECG As DocumentInfo, ByVal N_Amp As XmlNode)

        Dim N_AmpIndex As Short = 0
        If Not N_Amp.FirstChild Is Nothing Then
            Dim allExCodes As XmlNodeList = N_Amp.FirstChild.ChildNodes
            Dim elem As XmlNode
            Dim amp_Element As LeadData
            For i = 0 To allExCodes.Count - 1
                elem = allExCodes.Item(i)
                If elem.Name = StringLookup.LookupString(-1790736471) AndAlso Not elem.FirstChild Is Nothing AndAlso elem.FirstChild.FirstChild.Name = "code" Then
                    Select Case elem.FirstChild.FirstChild.Attributes.Item("code").Value
                        Case "MDC_ECG_ABS_ANN_AMP_FILTER", "MDC_ECG_ABS_ANN_AMP"
                            amp_Element = New LeadData
                            N_AmpIndex += 1
                            amp_Element.AmpCode = N_AmpIndex
                            ' InnerText joins the text of every descendant with no separator;
                            ' attribute values are not included.
                            amp_Element.ppText = elem.InnerText
                            amp_Element.ppDim = String.Empty
                            newECG.ex_codes.Add(amp_Element)
                    End Select
                End If
            Next
        End If
    End Sub

    Private Function parseSeq(ByVal inputData As String) As String
        Dim returnData As String = inputData.Trim
        ' Everything except digits, '.', ',', '^', minus signs and white space is dropped here.
        returnData = Regex.Replace(returnData, "[^\d^.^,^\-\s]", String.Empty)
        ' Each run of commas and white space becomes a single space so that callers can count and
        ' split samples with Split(" ").
        returnData = Regex.Replace(returnData, "[,\s]+", " ")
        Return returnData
    End Function

    ''' <summary>
    ''' Returns the "code" attribute of the node's first grandchild when that grandchild is a "code"
    ''' element, otherwise an empty string. The node must have a first child.
    ''' </summary>
    Private Function getValue(ByVal node As System.Xml.XmlNode) As String
        Dim returnData As String = String.Empty
        If Not node.FirstChild.FirstChild Is Nothing AndAlso node.FirstChild.FirstChild.Name = "code" Then
            returnData = node.FirstChild.FirstChild.Attributes("code").Value
        End If
        ' An "actionCode" entry is indirect: its real code sits on the first "value" child, and if
        ' there is none, "actionCode" itself is returned.
        If returnData = "actionCode" Then
            For Each innerNode As XmlNode In node.FirstChild.ChildNodes
                If innerNode.Name = "value" Then
                    returnData = innerNode.Attributes("code").Value
                    Exit For
                End If
            Next
        End If
        Return returnData
    End Function

    ''' <summary>
    ''' Returns the "value" attribute of the last grandchild, but only when the first grandchild is
    ''' a "code" element with a non-empty code and the last grandchild is named "value". Otherwise
    ''' it returns an empty string, which callers treat as "not present".
    ''' </summary>
    Private Function parseSeq(ByVal inputData As System.Xml.XmlNode) As String
        Dim returnData As String = String.Empty
        If Not inputData.FirstChild.FirstChild Is Nothing AndAlso inputData.FirstChild.FirstChild.Name = "code" AndAlso _
           inputData.FirstChild.FirstChild.Attributes("code").Value.Length > 0 AndAlso Not inputData.FirstChild.LastChild Is Nothing AndAlso inputData.FirstChild.LastChild.Name = "value" Then
            returnData = inputData.FirstChild.LastChild.Attributes("value").Value
        End If
        Return returnData
    End Function

    Private Function parseSeq(ByVal inputData As System.Xml.XmlNode, ByVal getName As String) As String
        Dim pN As XmlNode
        Dim childNode As XmlNode
        Dim returnData As String = String.Empty
        ' Only nodes with the annotation element name from StringLookup are accepted; any other
        ' node, or Nothing, gives an empty string.
        If inputData Is Nothing OrElse inputData.Name <> StringLookup.LookupString(-1790736471) Then Return returnData
        If inputData.FirstChild.FirstChild Is Nothing OrElse inputData.FirstChild.FirstChild.Name <> "code" Then Return returnData

        ' The value node sits at a fixed depth below the annotation, and every node along this
        ' chain must exist, since only its end is tested.
        pN = inputData.FirstChild.LastChild.FirstChild.LastChild.LastChild.LastChild
        If pN Is Nothing OrElse pN.Name <> "value" Then
            Return returnData
        End If

        ' "value" reads the node's own attribute. Any other name scans its children, and the last
        ' child with that name wins.
        If getName = "value" Then
            returnData = pN.Attributes("value").Value
        Else
            For Each childNode In pN.ChildNodes
                If childNode.Name = getName Then
                    returnData = childNode.Attributes("value").Value
                End If
            Next
        End If
        Return returnData
    End Function

    ''' <summary>
    ''' Converts each sample string into a Short array. A slot gets a new array only while it is
    ''' empty; an existing array in wichtigeCh or wichtigeSh is reused and overwritten.
    ''' </summary>
    Public Sub BuildSampleArrays(ByVal newECG As DocumentInfo)
        If IsNothing(newECG) Then Exit Sub
        Dim l, i As Long
        Dim size_ch As Long = newECG.wichtig_ch.Count
        ' With no channels, ReDim to -1 leaves an empty array and both loops are skipped.
        ReDim newECG.strWichtigeCh(size_ch - 1)
        For i = 0 To size_ch - 1
            Dim elem As ChannelEntry = newECG.wichtig_ch.Item(i)
            Dim samples() As String = elem.sh_ChPara.Split(" ")
            If IsNothing(newECG.wichtigeCh(i)) Then
                ' VB takes samples.Length as the upper bound, so the array has one element more
                ' than there are samples: "1 2 3" makes Short(3) with four slots, and the last
                ' stays 0.
                Dim elem_sample_table(samples.Length) As Short
                newECG.wichtigeCh(i) = elem_sample_table
            End If
            For l = 0 To samples.Length - 1
                ' Each token must parse as an integer in the Short range. An empty token, such as
                ' the one from an empty string, throws a FormatException, and a value above 32767
                ' throws an OverflowException.
                newECG.wichtigeCh(i)(l) = CShort(Integer.Parse(samples(l)))
            Next
            newECG.strWichtigeCh(i) = elem.sh_ID
        Next
        ' This loop also uses the channel count of wichtig_ch, but stops early when wichtig_sh holds
        ' fewer entries.
        For i = 0 To Math.Min(size_ch, newECG.wichtig_sh.Count) - 1
            Dim elem As ChannelEntry = newECG.wichtig_sh.Item(i)
            Dim samples() As String = elem.sh_ChPara.Split(" ")
            If IsNothing(newECG.wichtigeSh(i)) Then
                Dim elem_sample_table(samples.Length) As Short
                newECG.wichtigeSh(i) = elem_sample_table
            End If
            For l = 0 To samples.Length - 1
                newECG.wichtigeSh(i)(l) = CShort(Integer.Parse(samples(l)))
            Next
        Next
    End Sub

    Private Function GetSingleNode(ByVal xmlDoc As System.Xml.XmlDocument, ByVal basePath As String, ByVal nsmgr As System.Xml.XmlNamespaceManager, ByVal prefix As String) As System.Xml.XmlNode
        ' A path from getPathFor with at least one segment starts with "/", so the query is
        ' absolute from the document rather than relative to DocumentElement, and its first
        ' segment must name the root element.
        Return xmlDoc.DocumentElement.SelectSingleNode(getPathFor(basePath, prefix), nsmgr)
    End Function

    Private Function GetNodeList(ByVal xmlDoc As System.Xml.XmlDocument, ByVal basePath As String, ByVal nsmgr As System.Xml.XmlNamespaceManager, ByVal prefix As String) As System.Xml.XmlNodeList
        Return xmlDoc.DocumentElement.SelectNodes(getPathFor(basePath, prefix), nsmgr)
    End Function

    Private Function getPathFor(ByVal basePath As String, ByVal prefix As String) As String
        ' Example: "a/b//c" with prefix "p" becomes "/p:a/p:b/p:c". Blank segments are skipped, so
        ' leading, trailing or doubled slashes add no steps.
        Dim path() As String = basePath.Split("/"c)
        Dim strWorkPath As String = String.Empty
        For Each s As String In path
            If s.Trim.Equals(String.Empty) Then
                Continue For
            End If
            strWorkPath = strWorkPath & "/" & prefix & ":" & s
        Next
        Return strWorkPath
    End Function

#End Region

End Module
