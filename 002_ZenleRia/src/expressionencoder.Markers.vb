' Re-encodes the captured stream_001.wmv into stream_002.wmv with Expression Encoder, adding a
' marker for each slide script command, and writes the companion files the players and publishing
' tools read. A single pass over the media item's script commands fills two shared sets of module
' arrays: marker times (ExpressionMarkerTimeArray, indexed by SilverlightMarkerCounter) and
' caption times and texts (SmilArrayTime/SmilArrayCaption, counted by ArraySMILPosition). Every
' later file block reads those arrays, so the scan has to run first. The blocks run in a fixed
' order, each in its own Try so that one failure does not stop the rest. The job is then encoded,
' the method polls until MarkerJobCompleted is set, and the new file replaces the original.
Imports Microsoft.Expression
Imports Microsoft.Expression.Encoder.Types
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.Expression.Encoder
Imports System.ServiceModel

Partial Module expressionencoder

    ''' <summary>
    ''' Runs top to bottom with no return value; its results are the files written into
    ''' SubFolderPath and the module-level state it leaves behind (marker and caption arrays, their
    ''' counters, MarkerJobCompleted). Nearly every file is gated on KeepRemoteFile or KeepLocalFile
    ''' being 1, and the slide-related ones also need Slides &gt; 0.
    ''' </summary>
    Public Sub ExpressionCreateMarkers()
        Dim MarkersJob As Job
        Dim MarkersMediaItem As MediaItem


        'Begin Settings
        'Begin Expression Encoder settings

        'Reset Expression Encoder settings 
        'Those are used in the SMIL and TSCRIPT
        ArraySMILPosition = 0

        '*******
        'Test for Expression Encoder 4 trick
        Dim SourceFileName As String
        ' The source is always the fixed name stream_001.wmv inside SubFolderPath; the output
        ' below is written next to it and is renamed back to this name at the end of the method.
        SourceFileName = SubFolderPath & "\" & "stream_001.wmv"

        'Initialize the media item and encodind job classes:
        Try
            ' Constructing the MediaItem opens and probes the source, so a missing or unreadable
            ' file throws here. MarkersMediaItem then stays Nothing, and each later block that
            ' touches it falls into its own catch.
            MarkersMediaItem = New MediaItem(SourceFileName)
            MarkersJob = New Job
            RunCodeStats("ECM10")
            '***** 
            'New Stuff Part 1 

            ' Set the output file name 
            MarkersMediaItem.OutputFileName = "stream_002.wmv"

            ' Set the output directory.
            MarkersJob.OutputDirectory = SubFolderPath & "\"

            ' Add the media item to the job 
            MarkersJob.MediaItems.Add(MarkersMediaItem)
            ' With CreateSubfolder off, the encoder writes stream_002.wmv straight into
            ' SubFolderPath. The delete-and-rename at the end depends on finding it there.
            MarkersJob.CreateSubfolder = False

            ' Configure the media item to output the captions and slides to file using the scripting support
            MarkersMediaItem.ScriptCommandOutput = ScriptCommandOutput.File

        Catch ex As Exception
            ' Only logs the error code; execution continues with whatever was assigned before the
            ' exception.
            ErrorHandler("ECM5")
        End Try

        Try
            RunCodeStats("ECM14")

            ' For these three profile formats the output reuses the source's own video and audio
            ' profiles, so the re-encode keeps the original encoding settings. Each profile is
            ' copied only when the source reports one; otherwise the job's default stays.
            If ProfileFormat = "VIDEO" Or ProfileFormat = "VDESKTOP" Or ProfileFormat = "ADESKTOP" Then
                If (MarkersMediaItem.SourceVideoProfile IsNot Nothing) Then
                    MarkersMediaItem.OutputFormat.VideoProfile = MarkersMediaItem.SourceVideoProfile
                End If
                If (MarkersMediaItem.SourceAudioProfile IsNot Nothing) Then
                    MarkersMediaItem.OutputFormat.AudioProfile = MarkersMediaItem.SourceAudioProfile
                End If
            End If

            ' For audio-only captures just the audio profile is copied. Any ProfileFormat value
            ' other than the four tested here leaves the output format at its defaults.
            If ProfileFormat = "AUDIO" Then
                If (MarkersMediaItem.SourceAudioProfile IsNot Nothing) Then
                    MarkersMediaItem.OutputFormat.AudioProfile = MarkersMediaItem.SourceAudioProfile
                End If
            End If
        Catch ex As Exception
            ErrorHandler("ECM16")
        End Try

        ' The marker counter starts at -1 so the first increment puts the first marker at index 0.
        ' After the scan it holds the last used index, which is why every later loop runs 0 To
        ' SilverlightMarkerCounter; with no markers it stays -1 and those loops do nothing.
        Try
            'Reset the markers counter in case the encoder was already run - so that the marker templates work correctly
            SilverlightMarkerCounter = -1
            'filter out the captions while capturing the slides. 
            For i = 0 To MarkersMediaItem.ScriptCommands.Count - 1
                RunCodeStats("ECM20")
                ' In VB, And binds tighter than Or, so this reads (not a caption AND starts with
                ' "slides/") OR (not a caption AND starts with "#"). Only non-caption commands
                ' whose text starts with one of those two prefixes become markers. Every CAPTION
                ' falls to the ElseIf, and any other command is ignored.
                If Not (MarkersMediaItem.ScriptCommands(i).Type.ToString = "CAPTION") And MarkersMediaItem.ScriptCommands(i).Command.ToString().StartsWith("slides/") Or
                Not (MarkersMediaItem.ScriptCommands(i).Type.ToString = "CAPTION") And MarkersMediaItem.ScriptCommands(i).Command.ToString().ToString().StartsWith("#") Then
                    Try
                        ' Slide markers are shifted back by MarkerOffSetTimeSpan. For example, a
                        ' command at 00:02:00 with a 00:00:10 offset gives a marker at 00:01:50.
                        ' Captions below are not shifted.
                        MarkerTimespan = MarkersMediaItem.ScriptCommands(i).Time - MarkerOffSetTimeSpan

                        ' The counter is incremented before the store, so this array is 0-based
                        ' and its slot matches the marker's position in every file written below.
                        SilverlightMarkerCounter = SilverlightMarkerCounter + 1
                        ExpressionMarkerTimeArray(SilverlightMarkerCounter) = MarkerTimespan

                        ' Create the marker and add it to the markers collection of the item 
                        MarkerInstance = New Microsoft.Expression.Encoder.Marker(MarkerTimespan, i)
                        ' The marker's value is the script command index i, not the marker
                        ' counter, so the two can differ whenever captions or skipped commands
                        ' come earlier in the list.
                        MarkersMediaItem.Markers.Add(MarkerInstance)

                        MarkerInstance = Nothing

                    Catch ex As Exception
                        ErrorHandler("ECMAA")
                    End Try
                    'if currently pointing to caption, then add our starting time and caption
                ElseIf (MarkersMediaItem.ScriptCommands(i).Type.ToString = "CAPTION") Then
                    Try
                        ' Caption times are taken raw, with no offset, so captions and slide
                        ' markers can sit on different time bases if MarkerOffSetTimeSpan is
                        ' non-zero.
                        MarkerTimespan = MarkersMediaItem.ScriptCommands(i).Time

                        'List -----> SmilArrayTime[ms] = TimeSpan ; SmilArrayCaption[ms] = Caption

                        SmilArrayTime(ArraySMILPosition) = MarkerTimespan.TotalMilliseconds.ToString()
                        ' Time and text are stored at the same index, and the SAMI and transcript
                        ' writers rely on that pairing. The time is kept as a millisecond string,
                        ' so a caption at 5 seconds is stored as "5000", ready for a SYNC Start
                        ' attribute.
                        SmilArrayCaption(ArraySMILPosition) = MarkersMediaItem.ScriptCommands(i).Command.ToString()

                        ' ArraySMILPosition is both the next free slot and the number of captions
                        ' stored so far. It is reset to 0 at the start of the method, so a second
                        ' run overwrites from slot 0.
                        ArraySMILPosition = ArraySMILPosition + 1

                    Catch ex As Exception
                        ErrorHandler("ECMAB")
                    End Try

                End If
            Next
        Catch ex As Exception
            ErrorHandler("ECMA2")
        End Try

        Try
            '------------------------------------------------------------------ 
            'Create SMIL File
            '------------------------------------------------------------------ 
            'Test to see if default slides and captions are reserved, if so let's create the SMIL File (sami.smi)
            If (KeepRemoteFile = 1 Or KeepLocalFile = 1) And ArraySMILPosition > 0 Then
                ' The SAMI file is written only when at least one caption was collected and a
                ' local or remote copy is kept. VB file number 1 is used here and again for the
                ' transcript, so this block must close it before the next one opens it.
                RunCodeStats("STS12")

                'Let's make the output file name any .SMI File...
                SMILOutputFileName = SubFolderPath & "\" & "sami.smi"

                'Saving array of SMIL...
                FileOpen(1, SMILOutputFileName, OpenMode.Output)
                '<SAMI>
                '  <HEAD>
                '<STYLE TYPE= "text/css">
                '    <!--
                ' P { font-size 12pt; font-family: Arial; font-weight: normal; color: #FFFFFF; background: #000000; text-align: left; }
                ' .Captions { Name: Captions; lang: EN_US_CC; }
                '       -->
                ' </HEAD>   
                '<BODY>
                '<SYNC Start="1000">
                '<P ID="Source" Class="Captions"> </P>
                '<P Class="Captions">
                '     Caption 1 line 1<BR>
                '     Caption 1 line 2<BR>
                '</P>
                '</SYNC>
                '<SYNC Start="5000">
                '<P ID="Source" Class="Captions"> </P>
                '<P Class="Captions">
                '     Caption 1 line 1<BR>
                '     Caption 1 line 2<BR>
                '</P>
                '</SYNC>
                '</BODY>
                '</SAMI>
                PrintLine(1, "<SAMI>")
                PrintLine(1, "  <HEAD>")
                ' The inline style sheet defines the P style and the Captions class that each SYNC
                ' block below references. The #Source rule's negative bottom margin pulls the
                ' empty Source paragraph up against the caption text.
                PrintLine(1, "<STYLE TYPE=""text/css"">")
                PrintLine(1, "   <!--")
                PrintLine(1, "     P {")
                PrintLine(1, "     font-size: 12pt;")
                PrintLine(1, "     font-family: Arial;")
                PrintLine(1, "     font-weight: normal;")
                PrintLine(1, "     color: #FFFFFF;")
                PrintLine(1, "     background: #000000;")
                PrintLine(1, "     text-align: left;")
                PrintLine(1, "      }")
                PrintLine(1, "      .Captions { Name: Captions; lang: EN_US_CC; }")
                PrintLine(1, "      #Source {")
                PrintLine(1, "     font-size: 12pt;")
                PrintLine(1, "     font-family: Arial;")
                PrintLine(1, "     font-weight: normal;")
                PrintLine(1, "     color: #FFFFFF;")
                PrintLine(1, "     background: #000000;")
                PrintLine(1, "     text-align: left;")
                PrintLine(1, "     margin-bottom:-14pt;")
                PrintLine(1, "      }")
                PrintLine(1, "   -->")
                PrintLine(1, "</STYLE>")
                PrintLine(1, "</HEAD>")
                PrintLine(1, "<BODY>")

                Try
                    ' Writes one SYNC block per stored caption, in collection order; the Start
                    ' value is the millisecond string saved during the scan. Any exception inside
                    ' the loop is swallowed, so the closing BODY and SAMI tags are still written.
                    For i = 0 To ArraySMILPosition
                        PrintLine(1, "<SYNC Start=""" & SmilArrayTime(i).ToString() & """>")
                        ' Each block has an empty "Source" paragraph (a non-breaking space) ahead
                        ' of the caption paragraph. The caption text is written as-is, without
                        ' HTML escaping.
                        PrintLine(1, "<P ID=""Source"" Class=""Captions"">&nbsp;</P>")
                        PrintLine(1, "<P Class=""Captions"">")
                        PrintLine(1, SmilArrayCaption(i).ToString())
                        PrintLine(1, "</P>")
                        PrintLine(1, "</SYNC>")
                    Next
                Catch ex As Exception
                End Try
                PrintLine(1, "</BODY>")
                PrintLine(1, "</SAMI>")
                ' Releases file number 1 so the transcript block can reuse it.
                FileClose(1)
                RunCodeStats("SSM1")
            End If
        Catch ex As Exception
            ' An error anywhere in the SAMI block lands here and tries to close file number 1. The
            ' nested Try covers the case where the file was never opened, since closing an
            ' unopened file number raises its own error.
            ErrorHandler("PSA20")
            Try
                FileClose(1)
            Catch ex2 As Exception
                ErrorHandler("PSA21")
            End Try
        End Try

        Try
            '------------------------------------------------------------------ 
            'Create TRANSCRIPT File
            '------------------------------------------------------------------ 
            If (KeepRemoteFile = 1 Or KeepLocalFile = 1) And ArraySMILPosition > 0 Then
                RunCodeStats("STT12")
                ' The transcript uses the same gate as the SAMI file and the same caption array,
                ' but it writes plain text lines despite the .rtf name.
                TranscriptOutputFileName = SubFolderPath & "\" & "transcript.rtf"

                'Saving array of SMIL...
                FileOpen(1, TranscriptOutputFileName, OpenMode.Output)

                ' The header is a fixed heading, three blank lines, the webcast title typed on the
                ' main screen, and today's date with the current time.
                PrintLine(1, "Webcast Transcript")
                PrintLine(1, "")
                PrintLine(1, "")
                PrintLine(1, "")
                PrintLine(1, Mainscreen.WebcastTitle_tbox.Text)
                PrintLine(1, Date.Today & " " & TimeOfDay)
                PrintLine(1, "")
                PrintLine(1, "")

                ' CShort narrows the bound to a 16-bit integer, so this loop only works while
                ' ArraySMILPosition stays within Short range (up to 32767). Each caption is
                ' followed by a blank line.
                For i = 0 To CShort(ArraySMILPosition)
                    PrintLine(1, SmilArrayCaption(i).ToString())
                    PrintLine(1, "")
                Next

                FileClose(1)
                RunCodeStats("STM1")
            End If

        Catch ex As Exception
            ' A failure here only closes file number 1 and is not logged, unlike the other blocks.
            FileClose(1)
        End Try

        Try

            '-----------------------------------------------------------------------
            ' Create Silverlight Marker xml file 
            RunCodeStats("ECM30")
            ' Because And binds tighter than Or, this means (KeepRemoteFile = 1 or KeepLocalFile =
            ' 1) and Slides > 0. The same form is used for the other slide-dependent files below.
            If KeepRemoteFile = 1 And Slides > 0 Or KeepLocalFile = 1 And Slides > 0 Then
                ' Encoding.Unicode writes UTF-16 little-endian with a byte-order mark, which
                ' matches the utf-16 declaration written on the next line.
                SilverlightMarkersOutputFileName = New StreamWriter(SubFolderPath & "\silverlightmarkers.xml", False, System.Text.Encoding.Unicode)
                SilverlightMarkersOutputFileName.WriteLine("<?xml version=""1.0"" encoding=""utf-16""?>")
                SilverlightMarkersOutputFileName.WriteLine("<!--Created with Expression Encoder version 4.0.1639.0-->")
                SilverlightMarkersOutputFileName.WriteLine("<Markers>")

                Try
                    ' Writes one Marker element per collected slide marker. Value is the 0-based
                    ' marker index here, not the script command index used when the marker was
                    ' added to the media item.
                    For i = 0 To SilverlightMarkerCounter

                        SilverlightMarkersOutputFileName.WriteLine("  <Marker")
                        ' TimeSpan.ToString gives the form hh:mm:ss with a fractional part only
                        ' when one exists, for example "00:01:50" or "00:01:50.5000000".
                        SilverlightMarkersOutputFileName.WriteLine("  Time=""" & ExpressionMarkerTimeArray(i).ToString & """")

                        SilverlightMarkersOutputFileName.WriteLine("  Value=""" & i & """")
                        SilverlightMarkersOutputFileName.WriteLine("  GenerateKeyFrame=""True""")
                        SilverlightMarkersOutputFileName.WriteLine("  GenerateThumbnail=""False""" & "  />")

                    Next
                Catch ex As Exception
                    ErrorHandler("ECMA5")

                End Try
                SilverlightMarkersOutputFileName.WriteLine("</Markers>")
                ' Closing flushes the writer; until then the buffered text may not have reached
                ' the file.
                SilverlightMarkersOutputFileName.Close()
            End If
        Catch ex As Exception
            ' The null-conditional close covers an exception thrown before the writer was created.
            ' Closing an already closed StreamWriter has no effect.
            SilverlightMarkersOutputFileName?.Close()
            ErrorHandler("ECM08")
        End Try

        '-----------------------------------------------------------------------------
        ' Create thumbnails.js file
        Try
            Try
                RunCodeStats("STH30")
                ' thumbnails.js is written whenever a copy is kept, even with no slides. It is a
                ' set of plain name = "value" assignments for the player, and every value,
                ' including numbers, is quoted as a string.
                If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                    ThumbanilsOutputFileName = New StreamWriter(SubFolderPath & "\thumbnails.js", False, System.Text.Encoding.Unicode)
                    ' SlidesPostfix is the image name prefix; the other files append a slide
                    ' number to it (for example html5.js and flashslides.xml).
                    ThumbanilsOutputFileName.WriteLine("thumbnails = " & """" & SlidesPostfix & """")
                    'Fixing Divide by 0 error - aka No Slides where detecased.
                    ThumbanilsOutputFileName.WriteLine("totalslides = " & """" & CInt(Slides) & """")
                    ThumbanilsOutputFileName.WriteLine("startmarker = " & """" & Startmarker & """")
                    ThumbanilsOutputFileName.WriteLine("silverlightskin = " & """" & SSilverlightSkin & """")
                    ThumbanilsOutputFileName.WriteLine("enabledsilverlightbuttons = " & """" & SEnabledSilverlightButtons & """")
                    ' The splash slide is fixed at "1" here, while html5.js below writes "0".
                    ThumbanilsOutputFileName.WriteLine("splashslide = " & """" & 1 & """")

                    ThumbanilsOutputFileName.Close()
                End If
            Catch ex As Exception
                ThumbanilsOutputFileName?.Close()
                ErrorHandler("ETM")
            End Try
        Catch ex As Exception
            ErrorHandler("PST40")
        End Try

        Try
            Try
                '-----------------------------------------------------------------------
                ' Create html5.js file
                RunCodeStats("STH31")
                If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                    ' The same writer field used for thumbnails.js is reused for html5.js. That is
                    ' only sound because the previous writer was closed first.
                    ThumbanilsOutputFileName = New StreamWriter(SubFolderPath & "\html5.js", False, System.Text.Encoding.Unicode)

                    ThumbanilsOutputFileName.WriteLine("totalslides = " & """" & CInt(Slides) & """" & ";")
                    ThumbanilsOutputFileName.WriteLine("splashslide = " & """" & 0 & """" & ";")
                    ThumbanilsOutputFileName.WriteLine("timeoffset = " & """" & 0 & """" & ";")
                    ThumbanilsOutputFileName.WriteLine("slides = new Array();")
                    ' With no slides only the header variables and an empty slides array are
                    ' written. The times array is then never declared.
                    If Slides > 0 Then 'Fixing Divide by 0 error - aka No Slides where detecased.
                        For i = 0 To SilverlightMarkerCounter
                            ' slides[i] holds the marker time in whole seconds. CInt rounds to
                            ' nearest with ties to even, so 65.6 s gives 66 and 90.5 s gives 90.
                            ThumbanilsOutputFileName.WriteLine("slides[" & i & "] = " & """" & CInt(ExpressionMarkerTimeArray(i).TotalSeconds) & """" & ";")
                        Next
                        ThumbanilsOutputFileName.WriteLine("times = new Array();")

                        For i = 0 To SilverlightMarkerCounter
                            ' In VB, + is evaluated before &, so i + 1 is added first and then
                            ' joined to the text. With a postfix of P, marker 0 gives "P1.jpg", a
                            ' 1-based image name.
                            ThumbanilsOutputFileName.WriteLine("times[" & i & "] = " & """" & SlidesPostfix & i + 1 & ".jpg" & """" & ";")
                        Next
                    End If

                    ThumbanilsOutputFileName.Close()
                End If
            Catch ex As Exception
                ThumbanilsOutputFileName?.Close()
                ErrorHandler("ETM5")
            End Try
        Catch ex As Exception
            ErrorHandler("PTM50")
        End Try

        Try
            ' Create markers.xml for Transcript Script
            If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                If Slides > 0 Then
                    RunCodeStats("STS15")
                    ' markers.xml uses a basic-edit layout: RemoveAllMarkers clears existing
                    ' markers, then each marker is written inside its own Markers element.
                    Markerxml_output = New StreamWriter(SubFolderPath & "\markers.xml", False, System.Text.Encoding.Unicode)
                    Markerxml_output.WriteLine("<?xml version=""1.0""?>")
                    Markerxml_output.WriteLine("<WMBasicEdit>")
                    Markerxml_output.WriteLine(" <RemoveAllMarkers />")

                    Try
                        For i = 0 To SilverlightMarkerCounter
                            Markerxml_output.WriteLine("<Markers>")
                            ' TotalMilliseconds * 10000 gives 100-nanosecond units. For example, a
                            ' marker at 65 seconds (65000 ms) is written as 650000000. The marker
                            ' name is its 0-based index.
                            Markerxml_output.WriteLine("<Marker Name=""" & i & """" & " Time=""" & ExpressionMarkerTimeArray(i).TotalMilliseconds * 10000 & """" & "/>")
                            Markerxml_output.WriteLine("</Markers>")
                        Next
                    Catch ex As Exception
                        ErrorHandler("SS5")
                    End Try
                    Markerxml_output.WriteLine("</WMBasicEdit>")
                    Markerxml_output.Close()
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PSA46")
            Try
                ' Close is called without a null check, so if the writer was never created the
                ' resulting exception is absorbed by the empty inner catch.
                Markerxml_output.Close()
            Catch ex2 As Exception
            End Try
        End Try

        Try
            '-----------------------------------------------------------------------------
            ''Create urls.xml for token insertion
            If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                If Slides > 0 Then
                    ' urls.xml is written in ASCII, so any non-ASCII character in a URL or command
                    ' text is replaced with "?".
                    UrlsOutput_file = New StreamWriter(SubFolderPath & "\urls.xml", False, System.Text.Encoding.ASCII)
                    UrlsOutput_file.WriteLine("<?xml version=""1.0""?>")
                    UrlsOutput_file.WriteLine("<WMBasicEdit>")
                    UrlsOutput_file.WriteLine(" <RemoveAllScripts />")
                    UrlsOutput_file.WriteLine("<Scripts>")
                    Try
                        For i = 0 To SilverlightMarkerCounter
                            ' The URL arrays are read from index 1 (i + 1), while the marker
                            ' arrays are 0-based. The loop count still comes from the marker
                            ' counter. Times are multiplied by 10,000,000, so a value of 2 becomes
                            ' 20000000.
                            UrlsOutput_file.WriteLine("<Script Type=""URL"" Command=""" & URLArrayText(i + 1) & """ Time=""" & URLArrayTime(i + 1) * 10000000 & """ />")
                        Next
                    Catch ex As Exception
                        ErrorHandler("UR5")
                    End Try
                    UrlsOutput_file.WriteLine("</Scripts>")
                    UrlsOutput_file.WriteLine("</WMBasicEdit>")
                    UrlsOutput_file.Close()
                End If
            End If
        Catch ex As Exception
            UrlsOutput_file?.Close()
            ErrorHandler("PSA50")
        End Try
        '----------------------------------------------
        Try
            ' Create flashslides.xml for MP4 and Silverlight Web Publishing toolkit
            If KeepRemoteFile = 1 And Slides > 0 Or KeepLocalFile = 1 And Slides > 0 Then
                RunCodeStats("ECM40")
                ' flashslides.xml contains three sections in order: full-size slides, thumbnails,
                ' and a fixed zero time offset. Each slide element carries its marker time in
                ' whole seconds, rounded by CInt.
                SilverlightFlashSlidesOutputFileName = New StreamWriter(SubFolderPath & "\flashslides.xml", False, System.Text.Encoding.ASCII)
                SilverlightFlashSlidesOutputFileName.WriteLine("<stack>")

                Try
                    For i = 0 To SilverlightMarkerCounter
                        ' Full-size names are the postfix plus the 1-based slide number, such as
                        ' P1, P2 and so on for a postfix of P.
                        SilverlightFlashSlidesOutputFileName.WriteLine("<slide name=" & """" & SlidesPostfix & i + 1 & """" & ">" & CInt(ExpressionMarkerTimeArray(i).TotalSeconds) & "</slide>")
                    Next
                Catch ex As Exception
                    ErrorHandler("ECM10")
                End Try
                SilverlightFlashSlidesOutputFileName.WriteLine("</stack>")


                SilverlightFlashSlidesOutputFileName.WriteLine("<thumbstack>")

                Try
                    For i = 0 To SilverlightMarkerCounter
                        ' Thumbnail names insert "thumb_" between the postfix and the number, such
                        ' as Pthumb_1, while reusing the same marker times as the full-size stack.
                        SilverlightFlashSlidesOutputFileName.WriteLine("<slide name=" & """" & SlidesPostfix & "thumb_" & i + 1 & """" & ">" & CInt(ExpressionMarkerTimeArray(i).TotalSeconds) & "</slide>")
                    Next
                Catch ex As Exception
                    ErrorHandler("ECM10")
                End Try
                SilverlightFlashSlidesOutputFileName.WriteLine("</thumbstack>")

                Try
                    ' The time offset section is always written as 0, regardless of
                    ' MarkerOffSetTimeSpan.
                    SilverlightFlashSlidesOutputFileName.WriteLine("<timeoffset>")
                    SilverlightFlashSlidesOutputFileName.WriteLine("<offset>0</offset>")
                    SilverlightFlashSlidesOutputFileName.WriteLine("</timeoffset>")
                Catch ex As Exception
                    ErrorHandler("ECM11")
                End Try

                SilverlightFlashSlidesOutputFileName.Close()
            End If

        Catch ex As Exception
            SilverlightFlashSlidesOutputFileName?.Close()
            ErrorHandler("ECM11")
        End Try

        Try
            ' Create slides.html
            '-----------------------------------------------------------------------------
            If KeepRemoteFile = 1 And Slides > 0 Or KeepLocalFile = 1 And Slides > 0 Then
                RunCodeStats("STS14")
                ' slides.html is the clickable slide strip. Without an encoding argument,
                ' StreamWriter writes UTF-8 without a byte-order mark.
                SLIDESOutputFileName_file = New StreamWriter(SubFolderPath & "\slides.html", False)
                SLIDESOutputFileName_file.WriteLine("<HTML>")
                SLIDESOutputFileName_file.WriteLine("<HEAD>")
                SLIDESOutputFileName_file.WriteLine("<SCRIPT LANGUAGE=""Javascript"">")
                SLIDESOutputFileName_file.WriteLine("var slideoffset=0;")
                ' The emitted script runs once, one second after the page loads. It applies only
                ' on iPhone, iPad or iPod user agents, where it turns touch drags into scrolling
                ' of the parent page's "scroller" element.
                SLIDESOutputFileName_file.WriteLine(" setTimeout(function () {")
                SLIDESOutputFileName_file.WriteLine("var startY = 0;")
                SLIDESOutputFileName_file.WriteLine("var startX = 0;")
                SLIDESOutputFileName_file.WriteLine("var b = document.body;")
                SLIDESOutputFileName_file.WriteLine("if  ((navigator.userAgent.match(/iPhone/i)) || (navigator.userAgent.match(/iPad/i)) || (navigator.userAgent.match(/iPod/i))) {")
                SLIDESOutputFileName_file.WriteLine("")
                SLIDESOutputFileName_file.WriteLine("b.addEventListener('touchstart', function (event) {")
                SLIDESOutputFileName_file.WriteLine("parent.window.scrollTo(0, 1);")
                SLIDESOutputFileName_file.WriteLine("startY = event.targetTouches[0].pageY;")
                SLIDESOutputFileName_file.WriteLine("startX = event.targetTouches[0].pageX;")
                SLIDESOutputFileName_file.WriteLine("")
                SLIDESOutputFileName_file.WriteLine("});")
                SLIDESOutputFileName_file.WriteLine("b.addEventListener('touchmove', function (event) {")
                SLIDESOutputFileName_file.WriteLine("event.preventDefault();")
                SLIDESOutputFileName_file.WriteLine("var posy = event.targetTouches[0].pageY;")
                SLIDESOutputFileName_file.WriteLine("event.preventDefault();")
                ' The touchmove handler scrolls the parent element by the finger's movement since
                ' the last event, then stores the new position so the next move is relative to it.
                SLIDESOutputFileName_file.WriteLine(" var h = parent.document.getElementById(""scroller"");")
                SLIDESOutputFileName_file.WriteLine("var sty = h.scrollTop;")
                SLIDESOutputFileName_file.WriteLine("")
                SLIDESOutputFileName_file.WriteLine("var posx = event.targetTouches[0].pageX;")
                SLIDESOutputFileName_file.WriteLine("var stx = h.scrollLeft;")
                SLIDESOutputFileName_file.WriteLine(" h.scrollTop = sty - (posy - startY);")
                SLIDESOutputFileName_file.WriteLine(" h.scrollLeft = stx - (posx - startX);")
                SLIDESOutputFileName_file.WriteLine("startY = posy;")
                SLIDESOutputFileName_file.WriteLine("startX = posx;")
                SLIDESOutputFileName_file.WriteLine("});")
                SLIDESOutputFileName_file.WriteLine("}")
                SLIDESOutputFileName_file.WriteLine("")
                SLIDESOutputFileName_file.WriteLine("}, 1000);")
                SLIDESOutputFileName_file.WriteLine("</SCRIPT>")
                SLIDESOutputFileName_file.WriteLine("<TITLE>")
                SLIDESOutputFileName_file.WriteLine("ZenleRia Slides")
                SLIDESOutputFileName_file.WriteLine("</TITLE>")
                SLIDESOutputFileName_file.WriteLine("</HEAD>")
                SLIDESOutputFileName_file.WriteLine("")
                ' The body calls global() on load, so the page expects a function of that name to
                ' be defined by the page that hosts or includes it.
                SLIDESOutputFileName_file.WriteLine("<BODY bgcolor=""#000000"" TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0"" onload=""global();"">")
                SLIDESOutputFileName_file.WriteLine("<center>")
                SLIDESOutputFileName_file.WriteLine("<BR>")
                SLIDESOutputFileName_file.WriteLine("<FONT FACE=Arial color=#FFFFFF size=1>")
                SLIDESOutputFileName_file.WriteLine("<P Font=Arial color=#FFFFFF>Click Slide to View Segment</P>")
                SLIDESOutputFileName_file.WriteLine("</center>")
                SLIDESOutputFileName_file.WriteLine("</FONT>")
                ' Writes one block per marker: thumbnail image, slide number, and optionally the
                ' slide time, separated by horizontal rules.
                For i = 0 To SilverlightMarkerCounter
                    SLIDESOutputFileName_file.WriteLine("<BR>")
                    SLIDESOutputFileName_file.WriteLine("<center>")
                    'Replace spaces with nothing as spaces causes issues with residual listing names for files instead of actual names of file.
                    TempThumbnailImage = ThumbnailArrayImage(i + 1)
                    TempHTMLPage = ThumbnailArrayTime(i + 1) & ".htm"
                    ' Thumbnail names come from the 1-based ThumbnailArrayImage with all spaces
                    ' removed, so the image path matches the file names as stored under slides/.
                    TempThumbnailImage = Replace(TempThumbnailImage, " ", "")

                    ' Clicking a thumbnail calls parent.jumptomarker with the 1-based slide number
                    ' plus slideoffset, the slide's .htm page name, the full TimeSpan text, and
                    ' the time in whole seconds.
                    SLIDESOutputFileName_file.WriteLine("<img src=""slides/" & TempThumbnailImage & """ width=180 height=135 " & "onClick='javascript:parent.jumptomarker(" & i + 1 & "+slideoffset,""" & SlidesPostfix & i + 1 & ".htm" & """," & """" & ExpressionMarkerTimeArray(i).ToString & """," & """" & CInt(ExpressionMarkerTimeArray(i).TotalSeconds.ToString) & """" & ") '> ")
                    SLIDESOutputFileName_file.WriteLine("</center>")

                    'Add Slide Timing in HH:MM:SS format
                    SLIDESOutputFileName_file.WriteLine("<center>")
                    ' When SSuppressSlideTiming is 0, the time is shown as the first 8 characters
                    ' of TimeSpan.ToString, which drops any fraction: "00:01:50.5000000" becomes
                    ' "00:01:50". Any other value shows only the slide number.
                    If SSuppressSlideTiming = 0 Then
                        SLIDESOutputFileName_file.WriteLine("<FONT FACE=Arial color=#FFFFFF size=1>")
                        SLIDESOutputFileName_file.WriteLine("<P Font=Arial color=#FFFFFF font-size: 3px>" & "Slide: " & (i + 1) & "</P>") 'It only goes that far.
                        'Clients wanted the -00:00:00 to be cut off at the end.  I can't modify the original string.  But can add 8 object string it and cut off the last 8 bits.

                        SLIDESOutputFileName_file.WriteLine("<P Font=Arial color=#FFFFFF font-size: 3px>" & ExpressionMarkerTimeArray(i).ToString.Substring(0, 8) & "</P>") 'It only goes that far.
                        SLIDESOutputFileName_file.WriteLine("</FONT>")
                    Else
                        SLIDESOutputFileName_file.WriteLine("<FONT FACE=Arial color=#FFFFFF size=1>")
                        SLIDESOutputFileName_file.WriteLine("<PFont=Arial color=#FFFFFF font-size: 3px>" & "Slide: " & (i + 1) & "</P>") 'It only goes that far.
                        SLIDESOutputFileName_file.WriteLine("</FONT>")
                    End If

                    SLIDESOutputFileName_file.WriteLine("</center>")

                    SLIDESOutputFileName_file.WriteLine("<HR>")
                Next
                SLIDESOutputFileName_file.WriteLine("</BODY>")
                SLIDESOutputFileName_file.WriteLine("</HTML>")
                SLIDESOutputFileName_file.Close()

                ' The progress bar moves to 65 after the slide page is written. The print page
                ' below sets the same value.
                Mainscreen.ProgressBar.Value = 65

            End If
        Catch ex As Exception
            SLIDESOutputFileName_file?.Close()
            ErrorHandler("PSA30")
        End Try
        '
        Try
            ' The print page is built only for VIDEO and AUDIO profiles, so desktop captures never
            ' get it.
            If ProfileFormat = "VIDEO" Or ProfileFormat = "AUDIO" Then
                If KeepRemoteFile = 1 And Slides > 0 Or KeepLocalFile = 1 And Slides > 0 Then
                    RunCodeStats("ECP50")
                    SLIDESOutputFileName_file_print = New StreamWriter(SubFolderPath & "\printslides.html", False)
                    SLIDESOutputFileName_file_print.WriteLine("<HTML>")
                    SLIDESOutputFileName_file_print.WriteLine("<HEAD>")
                    SLIDESOutputFileName_file_print.WriteLine("<SCRIPT LANGUAGE=""Javascript"">")
                    SLIDESOutputFileName_file_print.WriteLine("var slideoffset=0;")
                    SLIDESOutputFileName_file_print.WriteLine("</SCRIPT>")
                    SLIDESOutputFileName_file_print.WriteLine("<TITLE>")
                    SLIDESOutputFileName_file_print.WriteLine("ZenleRia Slides")
                    SLIDESOutputFileName_file_print.WriteLine("</TITLE>")
                    SLIDESOutputFileName_file_print.WriteLine("</HEAD>")
                    SLIDESOutputFileName_file_print.WriteLine("")
                    SLIDESOutputFileName_file_print.WriteLine("<BODY bgcolor=""#FFFFFF"" TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0"" onload=""global();"">")
                    SLIDESOutputFileName_file_print.WriteLine("<center>")
                    SLIDESOutputFileName_file_print.WriteLine("<BR>")
                    SLIDESOutputFileName_file_print.WriteLine("<FONT FACE=Arial color=#000000 size=1>")
                    SLIDESOutputFileName_file_print.WriteLine("<P Font=Arial color=#FFFFFF>Click Slide to View Segment</P>")
                    SLIDESOutputFileName_file_print.WriteLine("</center>")
                    SLIDESOutputFileName_file_print.WriteLine("</FONT>")
                    For i = 0 To SilverlightMarkerCounter
                        SLIDESOutputFileName_file_print.WriteLine("<BR>")
                        SLIDESOutputFileName_file_print.WriteLine("<center>")
                        TempThumbnailImage = ThumbnailArrayImage(i + 1)
                        TempHTMLPage = ThumbnailArrayTime(i + 1) & ".htm"
                        ' The print page strips "thumb_" from the thumbnail name so that it shows
                        ' the full-size slide at 640x480 instead of the 180x135 thumbnail.
                        TempThumbnailImage = Replace(TempThumbnailImage, "thumb_", "")
                        ' Unlike slides.html, this onClick passes the 0-based index i to
                        ' jumptomarker, while the page name still uses i + 1.
                        SLIDESOutputFileName_file_print.WriteLine("<img src=""slides/" & TempThumbnailImage & """ width=640 height=480 " & "onClick='javascript:parent.jumptomarker(" & i & "+slideoffset,""" & SlidesPostfix & i + 1 & ".htm" & """," & """" & ExpressionMarkerTimeArray(i).ToString & """," & """" & CInt(ExpressionMarkerTimeArray(i).TotalSeconds.ToString) & """" & ") '> ")
                        SLIDESOutputFileName_file_print.WriteLine("</center>")

                        'Add Slide Timing in HH:MM:SS format
                        SLIDESOutputFileName_file_print.WriteLine("<center>")
                        If SSuppressSlideTiming = 0 Then
                            ' The time is shortened with the same first-8-characters rule as in
                            ' slides.html and shown on the same line as the slide number.
                            SLIDESOutputFileName_file_print.WriteLine("<P font-size: 3px>Slide: " & (i + 1) & " - " & ExpressionMarkerTimeArray(i).ToString.Substring(0, 8) & "</P>") 'It only goes that far.
                        Else
                            SLIDESOutputFileName_file_print.WriteLine("<P font-size: 3px>Slide: " & (i + 1) & "</P>") 'It only goes that far.
                        End If

                        SLIDESOutputFileName_file_print.WriteLine("</center>")


                        SLIDESOutputFileName_file_print.WriteLine("<HR>")

                    Next
                    SLIDESOutputFileName_file_print.WriteLine("</BODY>")
                    SLIDESOutputFileName_file_print.WriteLine("</HTML>")
                    SLIDESOutputFileName_file_print.Close()

                    Mainscreen.ProgressBar.Value = 65

                End If
            End If
        Catch ex As Exception
            SLIDESOutputFileName_file_print?.Close()
            ErrorHandler("ECM55")
        End Try

        Try
            ''Delay [Fix 2.1.0.0]
            If LiveWebcast = 1 And SUseXArchiver = 1 Then
                ' Applies only to a live webcast with the archiver enabled. The one-unit Delay
                ' runs before the encoder starts.
                Delay(1) 'During live content, wait so that XArchiver does NOT write to the same file as the encoder.
            End If
        Catch ex As Exception
            ErrorHandler("ECM31")
        End Try
        '
        Try
            '----------------------------------
            'Prepare Podcast mp3.xml
            If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                PodcastOutputFileName_file = New StreamWriter(SubFolderPath & "\" & "mp3.xml", False)
                PodcastOutputFileName_file.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
                PodcastOutputFileName_file.WriteLine("<rss xmlns:itunes=""http://www.itunes.com/DTDs.Podcast-1.0.dtd"" version=""2.0"">")
                PodcastOutputFileName_file.WriteLine(" <channel>")
                PodcastOutputFileName_file.WriteLine("<title>" & Mainscreen.WebcastTitle_tbox.Text & "</title>")
                PodcastOutputFileName_file.WriteLine("<description>" & Mainscreen.WebcastTitle_tbox.Text & "</description>")
                PodcastOutputFileName_file.WriteLine("<pubDate>" & Now() & "</pubDate>")
                PodcastOutputFileName_file.WriteLine("<language>en</language>")
                PodcastOutputFileName_file.WriteLine("<copyright>" & Year(Now) & "</copyright>")
                PodcastOutputFileName_file.WriteLine(" <item>")
                PodcastOutputFileName_file.WriteLine("<title>" & Mainscreen.WebcastTitle_tbox.Text & "</title>")
                PodcastOutputFileName_file.WriteLine("<description>" & Mainscreen.WebcastTitle_tbox.Text & "</description>")
                PodcastOutputFileName_file.WriteLine("<itunes:explicit>no</itunes:explicit>")
                PodcastOutputFileName_file.WriteLine("<itunes:subtitle>Podcasting made easy with FeedForAll</itunes:subtitle>")
                ' The link and enclosure URLs are built as SWebRoot + user name + webcast folder +
                ' presenter name + file name, joined with "/". SWebRoot is expected to end with
                ' its own separator.
                PodcastOutputFileName_file.WriteLine("<link>" & SWebRoot & Mainscreen.UserName_tbox.Text & "/" & Mainscreen.WebcastFolder_tbox.Text & "/" & PresenterNameString & "/index.html" & "</link>")
                PodcastOutputFileName_file.WriteLine("<enclosure url=""" & SWebRoot & Mainscreen.UserName_tbox.Text & "/" & Mainscreen.WebcastFolder_tbox.Text & "/" & PresenterNameString & "/stream_001.mp3" & """/>")
                PodcastOutputFileName_file.WriteLine("<pubDate>" & Now() & "</pubDate>")
                PodcastOutputFileName_file.WriteLine("<category>podcasts</category>")

                PodcastOutputFileName_file.WriteLine(" </item>")
                PodcastOutputFileName_file.WriteLine("</channel>")
                PodcastOutputFileName_file.WriteLine("</rss>")
                PodcastOutputFileName_file.Close()

                'Prepare Podcast podcast.xml
                If Not ProfileFormat = "AUDIO" Then
                    ' podcast.xml is the same feed pointing at stream_001.mp4 and is skipped for
                    ' audio-only captures.
                    PodcastOutputFileName_file_pod = New StreamWriter(SubFolderPath & "\" & "podcast.xml", False)
                    PodcastOutputFileName_file_pod.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
                    PodcastOutputFileName_file_pod.WriteLine("<rss xmlns:itunes=""http://www.itunes.com/DTDs.Podcast-1.0.dtd"" version=""2.0"">")
                    PodcastOutputFileName_file_pod.WriteLine(" <channel>")
                    PodcastOutputFileName_file_pod.WriteLine("<title>" & Mainscreen.WebcastTitle_tbox.Text & "</title>")
                    PodcastOutputFileName_file_pod.WriteLine("<description>" & Mainscreen.WebcastTitle_tbox.Text & "</description>")
                    PodcastOutputFileName_file_pod.WriteLine("<pubDate>" & Now() & "</pubDate>")
                    PodcastOutputFileName_file_pod.WriteLine("<language>en</language>")
                    PodcastOutputFileName_file_pod.WriteLine("<copyright>" & Year(Now) & "</copyright>")
                    PodcastOutputFileName_file_pod.WriteLine(" <item>")
                    PodcastOutputFileName_file_pod.WriteLine("<title>" & Mainscreen.WebcastTitle_tbox.Text & "</title>")
                    PodcastOutputFileName_file_pod.WriteLine("<description>" & Mainscreen.WebcastTitle_tbox.Text & "</description>")
                    PodcastOutputFileName_file_pod.WriteLine("<itunes:explicit>no</itunes:explicit>")
                    PodcastOutputFileName_file_pod.WriteLine("<link>" & SWebRoot & Mainscreen.UserName_tbox.Text & "/" & Mainscreen.WebcastFolder_tbox.Text & "/" & PresenterNameString & "/index.html" & "</link>")
                    PodcastOutputFileName_file_pod.WriteLine("<enclosure url=""" & SWebRoot & Mainscreen.UserName_tbox.Text & "/" & Mainscreen.WebcastFolder_tbox.Text & "/" & PresenterNameString & "/stream_001.mp4" & """/>")
                    PodcastOutputFileName_file_pod.WriteLine("<pubDate>" & Now() & "</pubDate>")
                    PodcastOutputFileName_file_pod.WriteLine("<category>podcasts</category>")
                    PodcastOutputFileName_file_pod.WriteLine(" </item>")
                    PodcastOutputFileName_file_pod.WriteLine("</channel>")
                    PodcastOutputFileName_file_pod.WriteLine("</rss>")
                    PodcastOutputFileName_file_pod.Close()
                End If
            End If
        Catch ex As Exception
            PodcastOutputFileName_file?.Close()
            PodcastOutputFileName_file_pod?.Close()
            ErrorHandler("PSA52")
        End Try

        Try
            If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                ' The settings file name embeds FTPRemoteFolderPath, for example PODCAST plus that
                ' value plus .xml. The source location repeats user name, webcast folder and that
                ' value, joined with backslashes.
                PodcastOutputFileName_file_pod = New StreamWriter(SubFolderPath & "\" & "PODCAST" & FTPRemoteFolderPath & ".xml", False)
                PodcastOutputFileName_file_pod.WriteLine("<CompressorSettings>")
                PodcastOutputFileName_file_pod.WriteLine("<Settings>")
                PodcastOutputFileName_file_pod.WriteLine("<PodcastFileName>" & FTPRemoteFolderPath & "</PodcastFileName>")
                PodcastOutputFileName_file_pod.WriteLine("<PodcastSourceFileLocation>" & Mainscreen.UserName_tbox.Text & "\" & Mainscreen.WebcastFolder_tbox.Text & "\" & FTPRemoteFolderPath & "\" & "</PodcastSourceFileLocation>")
                PodcastOutputFileName_file_pod.WriteLine("</Settings>")
                PodcastOutputFileName_file_pod.WriteLine("</CompressorSettings>")
                PodcastOutputFileName_file_pod.Close()
            End If
        Catch ex As Exception
            ErrorHandler("PRA52")
        End Try

        Try
            If KeepRemoteFile = 1 Or KeepLocalFile = 1 Then
                ' This reuses the podcast writer field for a second settings file with the same
                ' layout, tagged as webcast rather than podcast.
                PodcastOutputFileName_file_pod = New StreamWriter(SubFolderPath & "\" & "MARKERS" & FTPRemoteFolderPath & ".xml", False)
                PodcastOutputFileName_file_pod.WriteLine("<CompressorSettings>")
                PodcastOutputFileName_file_pod.WriteLine("<Settings>")
                PodcastOutputFileName_file_pod.WriteLine("<WebcastFileName>" & FTPRemoteFolderPath & "</WebcastFileName>")
                PodcastOutputFileName_file_pod.WriteLine("<WebcastSourceFileLocation>" & Mainscreen.UserName_tbox.Text & "\" & Mainscreen.WebcastFolder_tbox.Text & "\" & FTPRemoteFolderPath & "\" & "</WebcastSourceFileLocation>")
                PodcastOutputFileName_file_pod.WriteLine("</Settings>")
                PodcastOutputFileName_file_pod.WriteLine("</CompressorSettings>")
                PodcastOutputFileName_file_pod.Close()
            End If
        Catch ex As Exception
            ErrorHandler("PRA53")
        End Try
        Try
        Catch ex As Exception
            ErrorHandler("SS5")
        End Try

        Try
            'Reseting MarkerJobCompleted to False
            MarkerJobCompleted = False
            ' The flag is cleared before the handler is attached so that a True left over from an
            ' earlier run cannot end the wait loop below early.
            AddHandler MarkersJob.EncodeCompleted, AddressOf MarkerEncodeCompleted
        Catch ex As Exception
        End Try

        Try
            'Encode the file
            MarkersJob.Encode()

        Catch ex As Exception
            ' If Encode throws, the flag is set here so that the wait loop does not poll forever.
            MarkerJobCompleted = True
            ErrorHandler("ECM20")
        End Try

        Try
            ' Polls every half second until MarkerJobCompleted is True. In this method the flag
            ' changes only in the catch above, so normal completion depends on the EncodeCompleted
            ' handler attached earlier.
            While Not MarkerJobCompleted = True
                Delay(0.5)

            End While
        Catch ex As Exception
        End Try

        'Cleanup [Fix 2.1.0.0]
        Try
            'Free up the file locks. [Fix 2.1.0.0]
            MarkersMediaItem = Nothing
            ' Both references are cleared before the file operations below touch stream_001.wmv
            ' and stream_002.wmv.
            MarkersJob = Nothing
        Catch ex As Exception
            ErrorHandler("ECM30")
        End Try

        'File Manipulation
        Try
            RunCodeStats("ECM62")
            ' The original is deleted only if the encoded copy exists, so a failed encode leaves
            ' stream_001.wmv in place.
            If System.IO.File.Exists(SubFolderPath & "\" & "stream_002.wmv") Then System.IO.File.Delete(SubFolderPath & "\" & "stream_001.wmv")
        Catch ex As Exception
            ErrorHandler("ECM40")
        End Try
        Try   'Let's rename the new file to the original file name.
            RunCodeStats("ECM64")
            Dim Streamfile_001 As New System.IO.FileInfo(SubFolderPath & "\" & "stream_002.wmv")
            ' MoveTo throws if stream_002.wmv is missing or if stream_001.wmv still exists. Either
            ' case is only logged, leaving both files as they were.
            Streamfile_001.MoveTo(SubFolderPath & "\" & "stream_001.wmv")
            Streamfile_001 = Nothing
        Catch ex As Exception
            ErrorHandler("ECM4R")
        End Try

    End Sub


End Module
