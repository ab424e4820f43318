' Reads a text file, checks it for a marker, strips a delimited span and a fixed-length fragment,
' and loads the rest as XML to fill a DocumentInfo. ParseDocument works under one root node. Two
' repeated node sets become ChannelEntry lists, a third set is grouped into LeadData strings, and
' single nodes fill the name, the detail text and the numeric fields of SignalParameters. A scale
' built from two child values and the Channel parameter becomes SampleRate. FillSamples runs last
' and turns each channel entry's space-separated Value into a Short sample row, so it depends on
' Channels and ExtraChannels being built first.
Imports System.Globalization
Imports System.Text
Imports System.Xml

Public NotInheritable Class ReportParser

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns Nothing only when the marker is missing or the root node is not found. Malformed
    ''' XML, a missing attribute on a repeated node, or a number that does not convert raises an
    ''' exception instead.
    ''' </summary>
    Public Function ParseDocument(ByVal fileName As String) As DocumentInfo
        Dim node As XmlNode
        Dim numberFormat As NumberFormatInfo
        Dim document As DocumentInfo
        Dim root As XmlNode
        Dim marker As String
        Dim lead As LeadData
        Dim channel As ChannelEntry
        Dim content As String
        Dim nodes As XmlNodeList
        Dim xmlDoc As New XmlDocument()
        Dim i, j, k As Integer
        Dim values As String
        Dim scale As Double
        Dim child As XmlNode

        marker = StringLookup.LookupString(-1790730335)
        content = SystemHelpers.ReadTextFile(fileName, Encoding.Default, String.Empty)
        ' String.Contains is ordinal and case-sensitive, so the marker must match exactly.
        If Not content.Contains(marker) Then
            Return Nothing
        End If
        ' Cuts from the first occurrence of the start string up to, but not including, the first
        ' occurrence of the end string. If the start string is absent, IndexOf gives -1 and
        ' Substring throws, and an end that comes before the start gives a negative length that
        ' also throws.
        marker = content.Substring(content.IndexOf(StringLookup.LookupString(-1790707132)), content.IndexOf(StringLookup.LookupString(-1790707148)) - content.IndexOf(StringLookup.LookupString(-1790707132)))
        ' The cut text begins with the start string, so its first occurrence is the same position
        ' it was taken from.
        content = content.Remove(content.IndexOf(marker), marker.Length)
        ' Exactly 11 characters are dropped from where the lookup string first appears; if that
        ' string is absent, Remove gets -1 and throws.
        content = content.Remove(content.IndexOf(StringLookup.LookupString(-1790707173)), 11)
        ' With no resolver set, LoadXml does not fetch external DTDs or entities that the text
        ' refers to.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.LoadXml(content)
        root = xmlDoc.DocumentElement.SelectSingleNode(StringLookup.LookupString(-1790707191))
        If root Is Nothing Then
            Return Nothing
        End If

        document = New DocumentInfo()
        nodes = root.SelectNodes(StringLookup.LookupString(-1790707201))
        document.Channels = New List(Of ChannelEntry)()
        ' Each matching node becomes one ChannelEntry, in document order. A missing attribute
        ' makes Attributes return Nothing, so .Value throws NullReferenceException, and CInt
        ' throws InvalidCastException on a non-numeric Number.
        For i = 0 To nodes.Count - 1
            node = nodes(i)
            channel = New ChannelEntry()
            If node IsNot Nothing Then
                channel.Value = node.Attributes(StringLookup.LookupString(-1790707274)).Value
                channel.Label = node.Attributes(StringLookup.LookupString(-1790707282)).Value
                channel.Number = CInt(node.Attributes(StringLookup.LookupString(-1790707291)).Value)
            End If
            document.Channels.Add(channel)
        Next

        document.Leads = New List(Of LeadData)()
        nodes = root.SelectNodes(StringLookup.LookupString(-1790707305))
        ' Leads are grouped from consecutive nodes whose flag attribute equals a lookup value. j
        ' is advanced inside the loop, while the For bound stays fixed at the nodes.Count - 1
        ' taken when the loop began.
        For j = 0 To nodes.Count - 1
            node = nodes(j)
            lead = New LeadData()
            values = String.Empty
            ' Each matching node appends the separator and then its value, so Values starts with
            ' the separator: values a and b give separator, a, separator, b. If the first node
            ' checked does not match, the lead is added with empty Values.
            While node.Attributes(StringLookup.LookupString(-1790707372)).Value.Equals(StringLookup.LookupString(-1790707386))
                If node IsNot Nothing Then
                    values = values & StringLookup.LookupString(-1790737674) & node.Attributes(StringLookup.LookupString(-1790707274)).Value
                End If
                j += 1
                ' Past the end of the list the indexer returns Nothing, which ends the grouping
                ' instead of throwing.
                node = nodes(j)
                If node Is Nothing Then
                    Exit While
                End If
            End While
            ' Str puts a leading space before a positive number, and CShort accepts it. For
            ' example, if nodes 0 to 2 match and node 3 does not, j stops at 3 and Index is 4.
            ' Next then moves j to 4, so node 3 adds no value to any lead.
            lead.Index = CShort(Str(j + 1))
            lead.Values = values
            lead.Comment = String.Empty
            document.Leads.Add(lead)
        Next

        node = root.SelectSingleNode(StringLookup.LookupString(-1790707406))
        If node IsNot Nothing Then
            document.Name = node.Attributes(StringLookup.LookupString(-1790707274)).Value
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707421))
        If node IsNot Nothing Then
            ' When only this second node exists, Name becomes the separator followed by its value,
            ' because & treats Nothing as an empty string.
            document.Name = document.Name & StringLookup.LookupString(-1790737674) & node.Attributes(StringLookup.LookupString(-1790707274)).Value
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707439))
        If node IsNot Nothing Then
            ' The value passes through a lookup format string. If the node is missing, the field
            ' keeps whatever value DocumentInfo starts with.
            document.FirstDetail = String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value)
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707464))
        If node IsNot Nothing Then
            document.SecondDetail = String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value)
        End If

        document.Parameters = New SignalParameters()
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707476))
        ' Each parameter below is set only when its node exists and its value attribute is
        ' non-empty; otherwise the value SignalParameters starts with stays.
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            ' After formatting, four lookup substrings are removed from StartTime, each Replace
            ' working on the result of the one before.
            document.Parameters.StartTime = String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value).Replace(StringLookup.LookupString(-1790722624), String.Empty).Replace(StringLookup.LookupString(-1790736967), String.Empty).Replace(StringLookup.LookupString(-1790707521), String.Empty).Replace(StringLookup.LookupString(-1790707529), String.Empty)
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707539))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            ' CShort throws OverflowException outside -32768 to 32767, and CShort and CInt throw
            ' InvalidCastException on text that is not numeric. A decimal such as 12.5 is rounded
            ' half to even, giving 12.
            document.Parameters.Offset = CShort(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707599))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.HeartRate = CShort(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790707651))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.Interval = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790705689))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.RightMargin = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790705784))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.SampleCount = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790705872))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.EndIndex = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790705957))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.TopMargin = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706042))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.Height = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706130))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.Width = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706223))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.Delay = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706309))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.BottomMargin = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706393))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.QT = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706494))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.QTc = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        ' This uses the same lookup key as Delay, so when the node is present RRInterval equals
        ' Delay.
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706223))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.RRInterval = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706578))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.Timeout = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790706672))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            document.Parameters.LeftMargin = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If
        node = root.SelectSingleNode(StringLookup.LookupString(-1790712904))
        If node IsNot Nothing AndAlso node.Attributes(StringLookup.LookupString(-1790707274)).Value <> String.Empty Then
            ' Channel is read before the scale step below, which divides it; if this node is
            ' absent, that step uses the value Channel starts with.
            document.Parameters.Channel = CInt(String.Format(StringLookup.LookupString(-1790707454), node.Attributes(StringLookup.LookupString(-1790707274)).Value))
        End If

        numberFormat = New NumberFormatInfo()
        numberFormat.NumberGroupSeparator = StringLookup.LookupString(-1790732250)
        node = root.SelectSingleNode(StringLookup.LookupString(-1790712974))
        If node IsNot Nothing Then
            scale = 0
            child = node.SelectSingleNode(StringLookup.LookupString(-1790713038))
            If child IsNot Nothing Then
                ' Scale is Channel divided by a fifth of the first child's value, then multiplied
                ' by a fifth of the second child's value. With Channel 10, first 25 and second 50,
                ' this gives 10 / 5 = 2, then 2 * 10 = 20. CDbl parses with the current culture. A
                ' first value of 0 makes the scale infinite or NaN, and CInt then throws
                ' OverflowException.
                scale = document.Parameters.Channel / (CDbl(child.Attributes(StringLookup.LookupString(-1790707274)).Value) / 5)
                child = node.SelectSingleNode(StringLookup.LookupString(-1790713056))
                If child IsNot Nothing Then
                    scale *= CDbl(child.Attributes(StringLookup.LookupString(-1790707274)).Value) / 5
                End If
            End If
            ' CInt rounds halves to even, so 2.5 becomes 2. If the first child is missing, SampleRate
            ' is 0.
            document.Parameters.SampleRate = CInt(scale)
        End If

        ' SelectNodes returns an empty list rather than Nothing when no node matches, so
        ' ExtraChannels is created and may be empty; its entries are built the same way as
        ' Channels.
        nodes = root.SelectNodes(StringLookup.LookupString(-1790713078))
        If nodes IsNot Nothing Then
            document.ExtraChannels = New List(Of ChannelEntry)()
            For k = 0 To nodes.Count - 1
                node = nodes(k)
                channel = New ChannelEntry()
                If node IsNot Nothing Then
                    channel.Value = node.Attributes(StringLookup.LookupString(-1790707274)).Value
                    channel.Label = node.Attributes(StringLookup.LookupString(-1790707282)).Value
                    channel.Number = CInt(node.Attributes(StringLookup.LookupString(-1790707291)).Value)
                End If
                document.ExtraChannels.Add(channel)
            Next
        End If

        ' FillSamples reads both Channels and ExtraChannels, so it must run after both lists are
        ' built.
        FillSamples(document)
        Return document
    End Function

    ''' <summary>
    ''' Converts each channel's space-separated Value into a Short row at the same index of
    ''' ChannelSamples and copies its Label. It then does the same for ExtraChannels, writing into a
    ''' newly created ExtraSamples array.
    ''' </summary>
    Private Sub FillSamples(ByVal document As DocumentInfo)
        If IsNothing(document) Then
            Return
        End If
        Dim j, i As Long
        Dim count As Long = document.Channels.Count
        ' With zero channels, count - 1 is -1 and the label array is created empty.
        document.ChannelLabels = New String(CInt(count - 1)) {}
        Dim entry As ChannelEntry
        Dim parts() As String, extraParts() As String
        Dim row() As Short

        For i = 0 To count - 1
            entry = document.Channels(CInt(i))
            parts = entry.Value.Split(" "c)
            ' ChannelSamples is indexed here but never created, so it must already hold at least
            ' count slots. An existing row is reused as it is: a shorter row throws
            ' IndexOutOfRangeException, and a longer one keeps its old trailing values.
            If IsNothing(document.ChannelSamples(CInt(i))) Then
                row = New Short(parts.Length - 1) {}
                document.ChannelSamples(CInt(i)) = row
            End If
            For j = 0 To parts.Length - 1
                ' Values are split on single spaces, so "12 -3 7" gives 12, -3 and 7. A double or
                ' trailing space yields an empty token, and CShort throws InvalidCastException on
                ' it.
                document.ChannelSamples(CInt(i))(CInt(j)) = CShort(parts(CInt(j)))
            Next
            document.ChannelLabels(CInt(i)) = entry.Label
        Next

        ' ExtraSamples is sized by the Channels count; rows past the ExtraChannels count stay
        ' Nothing.
        document.ExtraSamples = New Short(CInt(count - 1))() {}
        ' Extra channels beyond the Channels count are never converted.
        For i = 0 To Math.Min(count, document.ExtraChannels.Count) - 1
            entry = document.ExtraChannels(CInt(i))
            extraParts = entry.Value.Split(" "c)
            If IsNothing(document.ExtraSamples(CInt(i))) Then
                row = New Short(extraParts.Length - 1) {}
                document.ExtraSamples(CInt(i)) = row
            End If
            For j = 0 To extraParts.Length - 1
                document.ExtraSamples(CInt(i))(CInt(j)) = CShort(extraParts(CInt(j)))
            Next
        Next
    End Sub

End Class
