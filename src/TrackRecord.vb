' Turns the text output of a device command into one record of interface fields and renders that
' record either as a delimited row or as a labelled listing. The constructor does all the parsing.
' It splits the output on line feeds and tests each line against a series of independent key
' strings from StringResources. Matching fields are filled through AppPaths.TextBetween,
' AppPaths.NumberBetween and ParseDuration. Because the tests are separate If blocks, one line can
' fill several groups, and a later matching line overwrites what an earlier one set. ToDelimited
' and ToLabeled only read the fields afterwards, and only ToLabeled passes the four duration
' fields through FormatDuration.
Option Explicit On
Option Strict On

Imports System.Text.RegularExpressions


''' <summary>
''' Represents interface data parsed from the output of a device command.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class TrackRecord

    ''' <summary>
    ''' Copied from the constructor argument and written as the first value of ToDelimited;
    ''' ToLabeled leaves it out.
    ''' </summary>
    Private m_deviceId As Long
    ''' <summary>
    ''' Lines of the command output after splitting on line feed; only the constructor loop reads
    ''' them.
    ''' </summary>
    Private m_input As String()
    Private m_interfaceName As String
    ''' <summary>
    ''' Holds the header key string itself, not text taken from the line, so it records which of the
    ''' two header keys matched last.
    ''' </summary>
    Private m_interfaceType As String
    ''' <summary>
    ''' Both state fields hold one of the same two resource strings, chosen by whether the
    ''' uppercased part of the header line contains the sought string. They stay Nothing, rendered
    ''' as empty text, if no header line is seen.
    ''' </summary>
    Private m_interfaceUp As String
    Private m_protocolUp As String
    ''' <summary>
    ''' Starts as the shared default resource string set in the constructor and is replaced by the
    ''' rest of any line holding the description key.
    ''' </summary>
    Private m_description As String
    ''' <summary>
    ''' Both address fields are rebuilt as six two-character groups joined by a resource separator,
    ''' as done in the address block of the constructor.
    ''' </summary>
    Private m_macAddress As String
    Private m_burnedInAddress As String
    Private m_mtu As Long
    Private m_bandwidth As Integer
    Private m_delay As Long
    Private m_reliability As Integer
    Private m_txLoad As Long
    Private m_rxLoad As Long
    Private m_encapsulation As String
    Private m_loopback As String
    Private m_keepalive As String
    Private m_duplex As String
    Private m_speed As String
    Private m_mediaType As String
    ''' <summary>
    ''' Receives the last flag segment that matched the fourth test or no test at all, so with
    ''' several unmatched segments only the final one is kept.
    ''' </summary>
    Private m_otherFlag As String
    ''' <summary>
    ''' Both flow control fields start at the shared default string and end holding one of three
    ''' resource strings; when more than one marker matches, the last test in the constructor wins.
    ''' </summary>
    Private m_inputFlowControl As String
    Private m_outputFlowControl As String
    Private m_arpType As String
    Private m_arpTimeout As String
    ''' <summary>
    ''' The four duration fields are minutes from ParseDuration, with Long.MaxValue as the sentinel
    ''' that FormatDuration turns into its own text.
    ''' </summary>
    Private m_lastInput As Long
    Private m_lastOutput As Long
    Private m_outputHang As Long
    Private m_lastClearing As Long
    ''' <summary>
    ''' The four input queue values come from one slash-separated group, in the order size, max,
    ''' drops, flushes.
    ''' </summary>
    Private m_inputQueueSize As Long
    Private m_inputQueueMax As Long
    Private m_inputQueueDrops As Long
    Private m_inputQueueFlushes As Long
    Private m_totalOutputDrops As Long
    Private m_queueingStrategy As String
    Private m_outputQueueSize As Long
    Private m_outputQueueMax As Long
    Private m_inputRateBits As Long
    Private m_inputRatePackets As Long
    Private m_outputRateBits As Long
    Private m_outputRatePackets As Long
    Private m_packetsInput As Long
    Private m_bytesInput As Long
    Private m_noBuffer As Long
    Private m_broadcasts As Long
    Private m_receivedMulticasts As Long
    Private m_runts As Long
    Private m_giants As Long
    Private m_throttles As Long
    Private m_inputErrors As Long
    Private m_crc As Long
    Private m_frame As Long
    Private m_overrun As Long
    Private m_ignored As Long
    Private m_watchdog As Long
    Private m_multicast As Long
    Private m_pauseInput As Long
    Private m_dribble As Long
    Private m_packetsOutput As Long
    Private m_bytesOutput As Long
    Private m_underruns As Long
    Private m_outputErrors As Long
    Private m_collisions As Long
    Private m_interfaceResets As Long
    Private m_babbles As Long
    Private m_lateCollisions As Long
    Private m_deferred As Long
    Private m_lostCarrier As Long
    Private m_noCarrier As Long
    Private m_pauseOutput As Long
    Private m_outputBufferFailures As Long
    Private m_outputBuffersSwapped As Long

    ''' <summary>
    ''' Parses incoming data.
    ''' </summary>
    ''' <param name="deviceId">Identifier stored with the record.</param>
    ''' <param name="cliOutput">Output of CLI command.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal deviceId As Long, ByVal cliOutput As String)

        ' The id is kept as given and only appears in ToDelimited. Splitting below on line feed
        ' alone leaves any carriage return at the end of each line, and a Nothing cliOutput makes
        ' that Split throw NullReferenceException.
        m_deviceId = deviceId

        '  Split data into individual lines
        m_input = cliOutput.Split(CChar(vbLf))

        ' These five fields get the same default resource string so ToDelimited and ToLabeled show
        ' it when no line sets them; every other string field starts as Nothing, which
        ' concatenates as empty text, and every numeric field starts at zero.
        m_inputFlowControl = StringResources.GetString(-1148896372)
        m_outputFlowControl = StringResources.GetString(-1148896372)
        m_mediaType = StringResources.GetString(-1148896372)
        m_otherFlag = StringResources.GetString(-1148896372)
        m_description = StringResources.GetString(-1148896372)

        ' Begin parsing
        For Each Line As String In m_input

            ' Header test: the line is searched as given, not uppercased as in most later tests,
            ' so this match is case-sensitive under the default binary comparison.
            If InStr(Line, StringResources.GetString(-1148889779)) <> 0 Then

                ' All matches of a resource regex pattern are removed, then Mid keeps characters 1
                ' through the first occurrence of a cut marker, inclusive, and Trim drops outer
                ' spaces. A marker found at position 8 keeps 8 characters, while a missing marker
                ' makes InStr return 0 and Mid return an empty name.
                m_interfaceName = Trim(Regex.Replace(Line, StringResources.GetString(-1148889680), String.Empty))
                m_interfaceName = Trim(Mid(m_interfaceName, 1, InStr(m_interfaceName, StringResources.GetString(-1148902824))))

                m_interfaceType = StringResources.GetString(-1148889779)

                ' Both state fields use the same marker string, passed to TextBetween once as the end
                ' argument and once as the start argument, and the same pair of result strings.
                ' The text is uppercased before the search, so the sought string only matches if
                ' it is stored in uppercase.
                If InStr(AppPaths.TextBetween(Line, 1, StringResources.GetString(-1148899077)).ToUpper, StringResources.GetString(-1148897161)) <> 0 Then m_interfaceUp = StringResources.GetString(-1148889690) Else m_interfaceUp = StringResources.GetString(-1148889697)

                ' The second test passes the marker as start and Line.Length as end, so it covers
                ' the rest of the line after the marker rather than the part before it.
                If InStr(AppPaths.TextBetween(Line, StringResources.GetString(-1148899077), Line.Length).ToUpper, StringResources.GetString(-1148897161)) <> 0 Then m_protocolUp = StringResources.GetString(-1148889690) Else m_protocolUp = StringResources.GetString(-1148889697)

            End If

            ' Second header key, handled the same way; since it runs after the first block, a line
            ' holding both keys ends with this block's name, type and states.
            If InStr(Line, StringResources.GetString(-1148889718)) <> 0 Then

                m_interfaceName = Trim(Regex.Replace(Line, StringResources.GetString(-1148889680), String.Empty))
                m_interfaceName = Trim(Mid(m_interfaceName, 1, InStr(m_interfaceName, StringResources.GetString(-1148902824))))

                m_interfaceType = StringResources.GetString(-1148889718)

                If InStr(AppPaths.TextBetween(Line, 1, StringResources.GetString(-1148899077)).ToUpper, StringResources.GetString(-1148897161)) <> 0 Then m_interfaceUp = StringResources.GetString(-1148889690) Else m_interfaceUp = StringResources.GetString(-1148889697)

                If InStr(AppPaths.TextBetween(Line, StringResources.GetString(-1148899077), Line.Length).ToUpper, StringResources.GetString(-1148897161)) <> 0 Then m_protocolUp = StringResources.GetString(-1148889690) Else m_protocolUp = StringResources.GetString(-1148889697)

            End If

            If InStr(Line, StringResources.GetString(-1148889604)) <> 0 Then
                ' Takes everything from 13 characters past the start of the key to the end of the
                ' line, untrimmed. With the key at position 3 the text begins at position 16. If
                ' the key appears more than once, InStr finds the first.
                m_description = Mid(Line, InStr(Line, StringResources.GetString(-1148889604)) + 13)

            End If

            ' The first 10 characters, uppercased, must equal the resource string exactly, so the
            ' key has to start at position 1 of the line, unlike the InStr tests elsewhere.
            If Mid(Line, 1, 10).ToUpper = StringResources.GetString(-1148889629) Then
                ' Reads 14 characters beginning 11 past the marker and strips every occurrence of
                ' a filler string, leaving 12 characters when the text has the expected shape. If
                ' the marker is absent, InStr gives 0 and the read starts at position 11 of the
                ' line.
                m_macAddress = Mid(Line, InStr(Line, StringResources.GetString(-1148889648)) + 11, 14).Replace(StringResources.GetString(-1148892708), String.Empty)
                ' Regroups the 12 characters into six pairs with a separator between them, so
                ' positions 1-2, 3-4 up to 11-12 become one group each. With fewer characters the
                ' later pairs come out short or empty, but all five separators are still added.
                m_macAddress = Mid(m_macAddress, 1, 2) & StringResources.GetString(-1148892724) & Mid(m_macAddress, 3, 2) & StringResources.GetString(-1148892724) & Mid(m_macAddress, 5, 2) & StringResources.GetString(-1148892724) & Mid(m_macAddress, 7, 2) & StringResources.GetString(-1148892724) & Mid(m_macAddress, 9, 2) & StringResources.GetString(-1148892724) & Mid(m_macAddress, 11, 2)

                ' The burned-in address follows the same steps from a different marker, reading 14
                ' characters beginning 5 past it.
                m_burnedInAddress = Mid(Line, InStr(Line, StringResources.GetString(-1148889663)) + 5, 14).Replace(StringResources.GetString(-1148892708), String.Empty)
                m_burnedInAddress = Mid(m_burnedInAddress, 1, 2) & StringResources.GetString(-1148892724) & Mid(m_burnedInAddress, 3, 2) & StringResources.GetString(-1148892724) & Mid(m_burnedInAddress, 5, 2) & StringResources.GetString(-1148892724) & Mid(m_burnedInAddress, 7, 2) & StringResources.GetString(-1148892724) & Mid(m_burnedInAddress, 9, 2) & StringResources.GetString(-1148892724) & Mid(m_burnedInAddress, 11, 2)

            End If

            ' Each of the three values on this line is read by NumberBetween using its own start
            ' and end markers.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884420)) <> 0 Then
                m_mtu = AppPaths.NumberBetween(Line, StringResources.GetString(-1148884438), StringResources.GetString(-1148884442))
                ' m_bandwidth is Integer while its neighbours are Long. If NumberBetween returns a value
                ' above 2,147,483,647, CInt throws OverflowException.
                m_bandwidth = CInt(AppPaths.NumberBetween(Line, StringResources.GetString(-1148884461), StringResources.GetString(-1148884466)))
                m_delay = AppPaths.NumberBetween(Line, StringResources.GetString(-1148884358), StringResources.GetString(-1148884362))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884382)) <> 0 Then
                ' The same Integer narrowing as for bandwidth applies to reliability here, while
                ' the two load values stay Long.
                m_reliability = CInt(AppPaths.NumberBetween(Line, StringResources.GetString(-1148884400), StringResources.GetString(-1148884409)))
                m_txLoad = AppPaths.NumberBetween(Line, StringResources.GetString(-1148884298), StringResources.GetString(-1148884320))
                m_rxLoad = AppPaths.NumberBetween(Line, StringResources.GetString(-1148884333), StringResources.GetString(-1148884339))

            End If

            ' Encapsulation lies between two markers; loopback is read from its marker to the end
            ' of the line by passing Line.Length as the end argument, the same idiom used for
            ' keepalive, ARP timeout, output hang and last clearing.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884232)) <> 0 Then
                m_encapsulation = AppPaths.TextBetween(Line, StringResources.GetString(-1148884244), StringResources.GetString(-1148884271))
                m_loopback = AppPaths.TextBetween(Line, StringResources.GetString(-1148884286), Line.Length)

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884174)) <> 0 Then
                m_keepalive = AppPaths.TextBetween(Line, StringResources.GetString(-1148884190), Line.Length)

            End If

            ' The line is split on the same resource string used as the state marker in the header
            ' blocks and as the numeric separator in ToDelimited. The first test repeats the key
            ' that selected the line, so the segment holding it always goes to duplex. Segments
            ' are not trimmed and keep any surrounding spaces.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884205)) <> 0 Then
                ' Flags parse
                Dim flags As String() = Split(Line, StringResources.GetString(-1148899077))
                For Each flag As String In flags
                    If InStr(flag.ToUpper, StringResources.GetString(-1148884205)) <> 0 Then
                        m_duplex = flag
                    ElseIf InStr(flag.ToUpper, StringResources.GetString(-1148884212)) <> 0 Then
                        ' Speed can be set by this test or by the fifth one; whichever matching
                        ' segment comes later in the line wins.
                        m_speed = flag
                    ElseIf InStr(flag.ToUpper, StringResources.GetString(-1148884104)) <> 0 Then
                        m_mediaType = flag
                    ElseIf InStr(flag.ToUpper, StringResources.GetString(-1148884105)) <> 0 Then
                        ' The fourth test and the Else branch both write m_otherFlag, so the last
                        ' such segment overwrites earlier ones and the constructor default.
                        m_otherFlag = flag
                    ElseIf InStr(flag.ToUpper, StringResources.GetString(-1148884125)) <> 0 Then
                        m_speed = flag
                    Else
                        m_otherFlag = flag
                    End If
                Next
            End If

            ' Three markers per direction, each in its own If, so when several are present the
            ' last matching test sets the value. Both directions share the same three result
            ' strings, and a direction with no match keeps its constructor default.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884130)) <> 0 Then
                If InStr(Line.ToUpper, StringResources.GetString(-1148884147)) <> 0 Then
                    m_inputFlowControl = StringResources.GetString(-1148884051)

                End If
                If InStr(Line.ToUpper, StringResources.GetString(-1148884069)) <> 0 Then
                    m_inputFlowControl = StringResources.GetString(-1148883974)

                End If
                If InStr(Line.ToUpper, StringResources.GetString(-1148883981)) <> 0 Then
                    m_inputFlowControl = StringResources.GetString(-1148884021)

                End If
                If InStr(Line.ToUpper, StringResources.GetString(-1148884935)) <> 0 Then
                    m_outputFlowControl = StringResources.GetString(-1148884051)

                End If
                If InStr(Line.ToUpper, StringResources.GetString(-1148884962)) <> 0 Then
                    m_outputFlowControl = StringResources.GetString(-1148883974)

                End If
                If InStr(Line.ToUpper, StringResources.GetString(-1148884866)) <> 0 Then
                    m_outputFlowControl = StringResources.GetString(-1148884021)

                End If

            End If

            ' Both ARP values are trimmed, unlike the encapsulation, loopback and keepalive text.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884905)) <> 0 Then
                m_arpType = Trim(AppPaths.TextBetween(Line, StringResources.GetString(-1148884921), StringResources.GetString(-1148884812)))
                m_arpTimeout = Trim(AppPaths.TextBetween(Line, StringResources.GetString(-1148884827), Line.Length))

            End If

            ' ParseDuration turns each piece of text into minutes; output hang is read to the end
            ' of the line.
            If InStr(Line.ToUpper, StringResources.GetString(-1148884856)) <> 0 Then
                m_lastInput = ParseDuration(AppPaths.TextBetween(Line, StringResources.GetString(-1148884743), StringResources.GetString(-1148884753)))
                m_lastOutput = ParseDuration(AppPaths.TextBetween(Line, StringResources.GetString(-1148884770), StringResources.GetString(-1148884786)))
                m_outputHang = ParseDuration(AppPaths.TextBetween(Line, StringResources.GetString(-1148884686), Line.Length))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884703)) <> 0 Then
                ' The same conversion applies here, so text in the sentinel form becomes
                ' Long.MaxValue rather than a minute count.
                m_lastClearing = ParseDuration(AppPaths.TextBetween(Line, StringResources.GetString(-1148884715), Line.Length))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884731)) <> 0 Then
                ' The text between the two markers is split on '/', and CLng needs each of the
                ' first four parts to be numeric. Text such as 0/75/0/0 gives size 0, max 75,
                ' drops 0 and flushes 0. Fewer than four parts throw IndexOutOfRangeException, and
                ' non-numeric parts throw InvalidCastException.
                Dim splits As String() = AppPaths.TextBetween(Line, StringResources.GetString(-1148884632), StringResources.GetString(-1148884646)).Split("/"c)
                m_inputQueueSize = CLng(splits(0))
                m_inputQueueMax = CLng(splits(1))
                m_inputQueueDrops = CLng(splits(2))
                m_inputQueueFlushes = CLng(splits(3))
                ' Total output drops is the rest of the line after its marker, converted with
                ' CLng, which throws InvalidCastException if that text is not a number.
                m_totalOutputDrops = CLng(AppPaths.TextBetween(Line, StringResources.GetString(-1148884649), Line.Length))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884671)) <> 0 Then
                m_queueingStrategy = AppPaths.TextBetween(Line, StringResources.GetString(-1148884562), Line.Length)

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884588)) <> 0 Then
                ' Uses the same two markers as the input queue line, but only the first two parts
                ' are read, so two parts are enough here.
                Dim splits As String() = AppPaths.TextBetween(Line, StringResources.GetString(-1148884632), StringResources.GetString(-1148884646)).Split("/"c)
                m_outputQueueSize = CLng(splits(0))
                m_outputQueueMax = CLng(splits(1))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148884488)) <> 0 Then
                ' Input and output rates share the packet markers; output bits uses its own start
                ' marker but the same end marker as input bits.
                m_inputRateBits = AppPaths.NumberBetween(Line, StringResources.GetString(-1148884506), StringResources.GetString(-1148884531))
                m_inputRatePackets = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883395), StringResources.GetString(-1148883414))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883431)) <> 0 Then
                m_outputRateBits = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883452), StringResources.GetString(-1148884531))
                m_outputRatePackets = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883395), StringResources.GetString(-1148883414))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883360)) <> 0 Then
                ' Passing 1 as the start makes the first count begin at the line start. Bytes and
                ' no-buffer come from marker pairs, and the no-buffer start marker is reused for
                ' output underruns.
                m_packetsInput = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883372))
                m_bytesInput = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883395), StringResources.GetString(-1148883272))
                m_noBuffer = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883275), StringResources.GetString(-1148883289))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883308)) <> 0 Then
                ' Broadcasts and received multicasts; the multicast end marker is shared with the
                ' multicast count on the watchdog line.
                m_broadcasts = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883323), StringResources.GetString(-1148883211))
                m_receivedMulticasts = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883238), StringResources.GetString(-1148883255))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883138)) <> 0 Then
                ' A line holding both this key and the broadcasts key has already filled
                ' broadcasts and multicasts in the block above. On such a line, runts are read
                ' after a start marker instead of from position 1.
                If InStr(Line.ToUpper, StringResources.GetString(-1148883308)) <> 0 Then
                    m_runts = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883158), StringResources.GetString(-1148883175))
                    m_giants = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883190), StringResources.GetString(-1148883196))
                    m_throttles = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883082), StringResources.GetString(-1148883103))
                Else
                    m_runts = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883175))
                    m_giants = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883190), StringResources.GetString(-1148883196))
                    m_throttles = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883082), StringResources.GetString(-1148883103))
                End If

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883114)) <> 0 Then
                ' Input errors are the leading count and the rest lie between markers; the CRC
                ' start marker is the same one used for collisions on the output error line.
                m_inputErrors = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883136))
                m_crc = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883017), StringResources.GetString(-1148883034))
                m_frame = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883043), StringResources.GetString(-1148883063))
                m_overrun = AppPaths.NumberBetween(Line, StringResources.GetString(-1148882950), StringResources.GetString(-1148882956))
                m_ignored = AppPaths.NumberBetween(Line, StringResources.GetString(-1148882969), StringResources.GetString(-1148882985))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883002)) <> 0 Then
                ' Watchdog is the leading count; multicast and pause input follow their markers.
                m_watchdog = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883919))
                m_multicast = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883930), StringResources.GetString(-1148883255))
                m_pauseInput = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883945), StringResources.GetString(-1148883963))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883850)) <> 0 Then
                ' Dribble is the only value taken from its line and is read from position 1.
                m_dribble = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883872))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883883)) <> 0 Then
                ' Output packets come from the line start; bytes and underruns come from marker
                ' pairs.
                m_packetsOutput = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883899))
                m_bytesOutput = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883793), StringResources.GetString(-1148883818))
                m_underruns = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883275), StringResources.GetString(-1148883840))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883727)) <> 0 Then
                ' Output errors, collisions and interface resets follow the same leading-count
                ' pattern as the input error line.
                m_outputErrors = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883742))
                m_collisions = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883017), StringResources.GetString(-1148883756))
                m_interfaceResets = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883653), StringResources.GetString(-1148883666))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883681)) <> 0 Then
                ' Babbles lead the line; late collisions and deferred follow their markers.
                m_babbles = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883703))
                m_lateCollisions = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883591), StringResources.GetString(-1148883607))
                m_deferred = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883632), StringResources.GetString(-1148883525))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148883541)) <> 0 Then
                ' Lost carrier leads the line; no carrier and pause output follow their markers.
                m_lostCarrier = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148883547))
                m_noCarrier = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883570), StringResources.GetString(-1148883469))
                m_pauseOutput = AppPaths.NumberBetween(Line, StringResources.GetString(-1148883487), StringResources.GetString(-1148883500))

            End If

            If InStr(Line.ToUpper, StringResources.GetString(-1148886472)) <> 0 Then
                ' Last block: buffer failures lead the line and swapped buffers follow a marker.
                ' After the loop, fields whose keys were never seen keep their defaults.
                m_outputBufferFailures = AppPaths.NumberBetween(Line, 1, StringResources.GetString(-1148886485))
                m_outputBuffersSwapped = AppPaths.NumberBetween(Line, StringResources.GetString(-1148886518), StringResources.GetString(-1148886411))

            End If

        Next
    End Sub

    ''' <summary>
    ''' Converts alphanumeric string representing time into value
    ''' representative of original time in minutes.
    ''' </summary>
    ''' <param name="timeString">Field containing alphanumeric time.</param>
    ''' <returns>Numeric value of time in minutes.</returns>
    ''' <remarks></remarks>
    Private Function ParseDuration(ByVal timeString As String) As Long

        ' Digit buffer for the unit loop below; it is emptied after each recognised unit letter.
        Dim numbers As String = String.Empty
        Dim rValue As Long = 0

        ' When the text contains the resource string tested here, it is split on ':' and read as
        ' hours and minutes. For example, 01:30:00 gives 1*60+30 = 90, and any third part is
        ' ignored. Val turns non-numeric parts into 0.
        If InStr(timeString, StringResources.GetString(-1148892724)) <> 0 Then
            Dim parts As String() = timeString.Split(":"c)
            rValue = CLng(Val(parts(0)) * 60 + Val(parts(1)))

            Return rValue

        ElseIf InStr(timeString.ToLower, StringResources.GetString(-1148886441)) <> 0 Then
            rValue = Long.MaxValue
            Return rValue
        End If

        ' Otherwise digits are collected and multiplied when a unit letter follows: y is 525600
        ' minutes (365 days), w is 10080 and d is 1440. For 1y2w3d that gives 525600 + 20160 +
        ' 4320 = 550080. Only lowercase y, w and d are units; another letter leaves the collected
        ' digits in place. Digits with no unit after them are dropped, and empty text gives 0.
        For Each c As Char In timeString.ToCharArray
            If Char.IsDigit(c) Then
                numbers = numbers + CStr(c)
            ElseIf Char.IsLetter(c) Then
                Select Case c
                    Case "y"c
                        rValue = CLng(rValue + (Val(numbers) * 525600))
                        numbers = String.Empty
                    Case "w"c
                        rValue = CLng(rValue + (Val(numbers) * 10080))
                        numbers = String.Empty
                    Case "d"c
                        rValue = CLng(rValue + (Val(numbers) * 1440))
                        numbers = String.Empty
                End Select
            End If
        Next

        Return rValue

    End Function

    ''' <summary>
    ''' Converts numeric value to a human friendly representation
    ''' of time.
    ''' </summary>
    ''' <param name="timeNumeric">Numeric value of time in minutes.</param>
    ''' <returns>Human friendly representation of time.</returns>
    ''' <remarks></remarks>
    Private Function FormatDuration(ByVal timeNumeric As Long) As String

        ' Long.MaxValue and zero each return their own resource string before any arithmetic.
        Dim rValue As String = String.Empty

        If timeNumeric = Long.MaxValue Then
            rValue = StringResources.GetString(-1148902797)
            Return rValue
        ElseIf timeNumeric = 0 Then
            rValue = StringResources.GetString(-1148902801)
            Return rValue
        End If

        ' Takes whole years, then whole weeks from the remainder, then whole days. 550080 gives 1
        ' year with remainder 24480, then 2 weeks with remainder 4320, then 3 days, undoing the
        ' ParseDuration example. Minutes beyond whole days are dropped, so a positive value under
        ' 1440, such as the 90 from 01:30, returns an empty string.
        Dim years As Integer = CInt(Int(timeNumeric / 525600))
        timeNumeric = timeNumeric - (525600 * years)

        Dim weeks As Integer = CInt(Int(timeNumeric / 10080))
        timeNumeric = timeNumeric - (10080 * weeks)

        Dim days As Integer = CInt(Int(timeNumeric / 1440))

        ' Each non-zero unit is appended as a prefix string, the count, a per-unit resource string
        ' and, above one, a shared plural suffix; zero units are left out.
        If years > 0 Then
            rValue &= StringResources.GetString(-1148902824)
            rValue &= CStr(years)
            rValue &= StringResources.GetString(-1148902832)
            If years > 1 Then rValue &= StringResources.GetString(-1148902836)
        End If

        If weeks > 0 Then
            rValue &= StringResources.GetString(-1148902824)
            rValue &= CStr(weeks)
            rValue &= StringResources.GetString(-1148902844)
            If weeks > 1 Then rValue &= StringResources.GetString(-1148902836)
        End If

        If days > 0 Then
            rValue &= StringResources.GetString(-1148902824)
            rValue &= CStr(days)
            rValue &= StringResources.GetString(-1148902736)
            If days > 1 Then rValue &= StringResources.GetString(-1148902836)
        End If

        Return rValue

    End Function

    ''' <summary>
    ''' Generate a delimited list representing a single dataset.
    ''' </summary>
    ''' <returns>Delimited list of collected values from a single CLI output.
    ''' </returns>
    ''' <remarks></remarks>
    Public Function ToDelimited() As String

        ' Fields are joined in a fixed order between an opening and a closing resource string.
        ' Four separators are used: one between numeric values, one between text values, and two
        ' that mark each switch from numbers to text and back. Moving a field between groups
        ' therefore also means changing its separator. Durations appear as raw minutes, and
        ' Long.MaxValue as its full digits.
        Dim return_data As String = StringResources.GetString(-1148886461) & CStr(m_deviceId) &
            StringResources.GetString(-1148885406) & m_interfaceName &
            StringResources.GetString(-1148900418) & m_interfaceType &
            StringResources.GetString(-1148900418) & m_interfaceUp &
            StringResources.GetString(-1148900418) & m_protocolUp &
            StringResources.GetString(-1148900418) & m_description &
            StringResources.GetString(-1148900418) & m_macAddress &
            StringResources.GetString(-1148900418) & m_burnedInAddress &
            StringResources.GetString(-1148885413) & CStr(m_mtu) &
            StringResources.GetString(-1148899077) & CStr(m_bandwidth) &
            StringResources.GetString(-1148899077) & CStr(m_delay) &
            StringResources.GetString(-1148899077) & CStr(m_reliability) &
            StringResources.GetString(-1148899077) & CStr(m_txLoad) &
            StringResources.GetString(-1148899077) & CStr(m_rxLoad) &
            StringResources.GetString(-1148885406) & m_encapsulation &
            StringResources.GetString(-1148900418) & m_loopback &
            StringResources.GetString(-1148900418) & m_keepalive &
            StringResources.GetString(-1148900418) & m_duplex &
            StringResources.GetString(-1148900418) & m_speed &
            StringResources.GetString(-1148900418) & m_mediaType &
            StringResources.GetString(-1148900418) & m_otherFlag &
            StringResources.GetString(-1148900418) & m_inputFlowControl &
            StringResources.GetString(-1148900418) & m_outputFlowControl &
            StringResources.GetString(-1148900418) & m_arpType &
            StringResources.GetString(-1148900418) & m_arpTimeout &
            StringResources.GetString(-1148885413) & CStr(m_lastInput) &
            StringResources.GetString(-1148899077) & CStr(m_lastOutput) &
            StringResources.GetString(-1148899077) & CStr(m_outputHang) &
            StringResources.GetString(-1148899077) & CStr(m_lastClearing) &
            StringResources.GetString(-1148899077) & CStr(m_inputQueueSize) &
            StringResources.GetString(-1148899077) & CStr(m_inputQueueMax) &
            StringResources.GetString(-1148899077) & CStr(m_inputQueueDrops) &
            StringResources.GetString(-1148899077) & CStr(m_inputQueueFlushes) &
            StringResources.GetString(-1148899077) & CStr(m_totalOutputDrops) &
            StringResources.GetString(-1148885406) & m_queueingStrategy &
            StringResources.GetString(-1148885413) & CStr(m_outputQueueSize) &
            StringResources.GetString(-1148899077) & CStr(m_outputQueueMax) &
            StringResources.GetString(-1148899077) & CStr(m_inputRateBits) &
            StringResources.GetString(-1148899077) & CStr(m_inputRatePackets) &
            StringResources.GetString(-1148899077) & CStr(m_outputRateBits) &
            StringResources.GetString(-1148899077) & CStr(m_outputRatePackets) &
            StringResources.GetString(-1148899077) & CStr(m_packetsInput) &
            StringResources.GetString(-1148899077) & CStr(m_bytesInput) &
            StringResources.GetString(-1148899077) & CStr(m_noBuffer) &
            StringResources.GetString(-1148899077) & CStr(m_broadcasts) &
            StringResources.GetString(-1148899077) & CStr(m_receivedMulticasts) &
            StringResources.GetString(-1148899077) & CStr(m_runts) &
            StringResources.GetString(-1148899077) & CStr(m_giants) &
            StringResources.GetString(-1148899077) & CStr(m_throttles) &
            StringResources.GetString(-1148899077) & CStr(m_inputErrors) &
            StringResources.GetString(-1148899077) & CStr(m_crc) &
            StringResources.GetString(-1148899077) & CStr(m_frame) &
            StringResources.GetString(-1148899077) & CStr(m_overrun) &
            StringResources.GetString(-1148899077) & CStr(m_ignored) &
            StringResources.GetString(-1148899077) & CStr(m_watchdog) &
            StringResources.GetString(-1148899077) & CStr(m_multicast) &
            StringResources.GetString(-1148899077) & CStr(m_pauseInput) &
            StringResources.GetString(-1148899077) & CStr(m_dribble) &
            StringResources.GetString(-1148899077) & CStr(m_packetsOutput) &
            StringResources.GetString(-1148899077) & CStr(m_bytesOutput) &
            StringResources.GetString(-1148899077) & CStr(m_underruns) &
            StringResources.GetString(-1148899077) & CStr(m_outputErrors) &
            StringResources.GetString(-1148899077) & CStr(m_collisions) &
            StringResources.GetString(-1148899077) & CStr(m_interfaceResets) &
            StringResources.GetString(-1148899077) & CStr(m_babbles) &
            StringResources.GetString(-1148899077) & CStr(m_lateCollisions) &
            StringResources.GetString(-1148899077) & CStr(m_deferred) &
            StringResources.GetString(-1148899077) & CStr(m_lostCarrier) &
            StringResources.GetString(-1148899077) & CStr(m_noCarrier) &
            StringResources.GetString(-1148899077) & CStr(m_pauseOutput) &
            StringResources.GetString(-1148899077) & CStr(m_outputBufferFailures) &
            StringResources.GetString(-1148899077) & CStr(m_outputBuffersSwapped) &
            StringResources.GetString(-1148906731)

        Return return_data

    End Function

    ''' <summary>
    ''' Generate a labeled listing of the collected values.
    ''' </summary>
    ''' <returns>Labeled values from a single CLI output.</returns>
    ''' <remarks></remarks>
    Public Function ToLabeled() As String

        ' Each field gets one label string and the same terminator, in the ToDelimited order but
        ' without the device id. The four durations go through FormatDuration, so they read as
        ' years, weeks and days instead of minutes.
        Dim return_data As String = StringResources.GetString(-1148885424) & m_interfaceName & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885440) & m_interfaceType & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885328) & m_interfaceUp & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885343) & m_protocolUp & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885353) & m_description & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885250) & m_macAddress & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885267) & m_burnedInAddress & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885289) & CStr(m_mtu) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885306) & CStr(m_bandwidth) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885205) & CStr(m_delay) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885224) & CStr(m_reliability) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885245) & CStr(m_txLoad) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885135) & CStr(m_rxLoad) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885145) & m_encapsulation & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885172) & m_loopback & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885072) & m_keepalive & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885083) & m_duplex & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885109) & m_speed & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885000) & m_mediaType & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885012) & m_otherFlag & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885039) & m_inputFlowControl & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885055) & m_outputFlowControl & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885967) & m_arpType & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885980) & m_arpTimeout & StringResources.GetString(-1148904096)
        ' FormatDuration gives an empty string for any positive value under one day, so such a
        ' label is followed directly by the terminator.
        return_data = return_data & StringResources.GetString(-1148886002) & FormatDuration(m_lastInput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885892) & FormatDuration(m_lastOutput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885918) & FormatDuration(m_outputHang) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885930) & FormatDuration(m_lastClearing) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885829) & CStr(m_inputQueueSize) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885842) & CStr(m_inputQueueMax) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885860) & CStr(m_inputQueueDrops) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885888) & CStr(m_inputQueueFlushes) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885782) & CStr(m_totalOutputDrops) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885799) & m_queueingStrategy & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885821) & CStr(m_outputQueueSize) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885706) & CStr(m_outputQueueMax) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885724) & CStr(m_inputRateBits) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885758) & CStr(m_inputRatePackets) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885649) & CStr(m_outputRateBits) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885675) & CStr(m_outputRatePackets) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885578) & CStr(m_packetsInput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885606) & CStr(m_bytesInput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885623) & CStr(m_noBuffer) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885507) & CStr(m_broadcasts) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885542) & CStr(m_receivedMulticasts) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148885565) & CStr(m_runts) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880336) & CStr(m_giants) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880346) & CStr(m_throttles) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880373) & CStr(m_inputErrors) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880257) & CStr(m_crc) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880274) & CStr(m_frame) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880289) & CStr(m_overrun) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880318) & CStr(m_ignored) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880207) & CStr(m_watchdog) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880219) & CStr(m_multicast) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880254) & CStr(m_pauseInput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880143) & CStr(m_dribble) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880168) & CStr(m_packetsOutput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880180) & CStr(m_bytesOutput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880077) & CStr(m_underruns) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880092) & CStr(m_outputErrors) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880120) & CStr(m_collisions) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880014) & CStr(m_interfaceResets) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880032) & CStr(m_babbles) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148880041) & CStr(m_lateCollisions) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879939) & CStr(m_deferred) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879967) & CStr(m_lostCarrier) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879992) & CStr(m_noCarrier) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879875) & CStr(m_pauseOutput) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879904) & CStr(m_outputBufferFailures) & StringResources.GetString(-1148904096)
        return_data = return_data & StringResources.GetString(-1148879926) & CStr(m_outputBuffersSwapped) & StringResources.GetString(-1148904096)

        Return return_data

    End Function
End Class
