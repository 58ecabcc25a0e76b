' Drives fingerprint scanners through the Neurotec VeriFinger SDK to enroll and identify
' employees, and exposes the work as a single shared IUSBScanner instance. InitializeScanner
' creates the extractor and matcher, applies fixed settings, loads stored templates through
' VerifingerDAL into TemplateTable and starts capture on every scanner; FinalizeScanner stops
' capture and disposes them. Each scanned image passes from scanner_ImageScanned into OnImage,
' which acts on OnImageMode. StartIdentification sets that mode to "Identify", StartEnroll sets it
' to "Enroll", and StopIdentification or CancelEnroll clear it. Enrollment collects several
' accepted templates, generalizes them into one and saves it, while identification matches one
' template against the loaded table; both report their outcome through events.
Imports DALDevice.Verifinger
Imports CommonInfo
Imports Neurotec.Biometrics
Imports Neurotec
Imports Neurotec.Images
Imports System.ComponentModel
Imports System.Data
Imports Neurotec.Biometrics.NFRecord

Namespace USBScanner
    ''' <summary>
    ''' The constructor is private, so callers reach the class only through Instance, and every
    ''' caller shares the same capture state and enrollment buffers.
    ''' </summary>
    <Serializable()> Public Class Verifinger
        Implements IUSBScanner
        ''' <summary>
        ''' Data access for this scanner: it creates and loads the template table, saves finished
        ''' enrollments, deletes fingers and returns enrolled data.
        ''' </summary>
        Dim objVerifinger As New VerifingerDAL
        ''' <summary>
        ''' Both SDK objects are created in InitializeScanner and disposed in FinalizeScanner, so
        ''' they are Nothing before initialization.
        ''' </summary>
        Dim VFExtractor As Neurotec.Biometrics.VFExtractor
        Dim VFMatcher As Neurotec.Biometrics.VFMatcher
        ''' <summary>
        ''' Identify reads the "Template" (byte array) and "EmployeeID" columns of each row. The
        ''' table stays empty unless CreateTable succeeds, and then identification matches no rows.
        ''' </summary>
        Dim TemplateTable As DataTable = New DataTable()

        Private _isCancel As Boolean
        ''' <summary>
        ''' Holds "Identify", "Enroll" or an empty string. OnImage ignores images whenever the value
        ''' is neither mode string.
        ''' </summary>
        Private OnImageMode As String

        ''' <summary>
        ''' Number of captures one enrollment needs. Clear sets it to 3 when generalization is on
        ''' and to 1 otherwise.
        ''' </summary>
        Private count As Integer = 0
        ''' <summary>
        ''' Number of captures accepted so far in the current enrollment. When it equals count, the
        ''' enrollment is finished and a later image starts a new one.
        ''' </summary>
        Private availableCount As Integer = 0
        ''' <summary>
        ''' One slot per required capture, sized by Clear. A rejected capture can leave a value in
        ''' the next free slot, but that slot is overwritten by the following capture.
        ''' </summary>
        Private templates As Byte()() = New Byte(-1)() {}
        ''' <summary>
        ''' The last finished template, either generalized or a single capture.
        ''' </summary>
        Private m_template As Byte()

        ''' <summary>
        ''' Target of the current enrollment, set by StartEnroll and passed to Save.
        ''' </summary>
        Private m_EmployeeID As Integer
        Private m_FingerIndex As Integer

        ''' <summary>
        ''' Mode numbers with display names. UpdateVerfingerSetting only uses the first entry, key 0
        ''' ("General").
        ''' </summary>
        Private Shared ReadOnly vfeModes As KeyValuePair(Of UInteger, String)() = New KeyValuePair(Of UInteger, String)() {New KeyValuePair(Of UInteger, String)(0UI, "General"), New KeyValuePair(Of UInteger, String)(100UI, "DigitalPersona U.are.U"), New KeyValuePair(Of UInteger, String)(200UI, "BiometriKa FX2000"), New KeyValuePair(Of UInteger, String)(201UI, "BiometriKa FX3000"), New KeyValuePair(Of UInteger, String)(300UI, "Keytronic SecureDesktop"), New KeyValuePair(Of UInteger, String)(400UI, "Identix TouchView"), New KeyValuePair(Of UInteger, String)(401UI, "Identix DFR2090"), New KeyValuePair(Of UInteger, String)(500UI, "PreciseBiometrics 100CS"), New KeyValuePair(Of UInteger, String)(600UI, "Upek TouchChip"), New KeyValuePair(Of UInteger, String)(700UI, "IdenticatorTechnology DF90"), New KeyValuePair(Of UInteger, String)(800UI, "Authentec AF-S2"), New KeyValuePair(Of UInteger, String)(810UI, "Authentec AES4000"), New KeyValuePair(Of UInteger, String)(811UI, "Authentec AES2501B"), New KeyValuePair(Of UInteger, String)(900UI, "Atmel FingerChip"), New KeyValuePair(Of UInteger, String)(1000UI, "BMF BLP100"), New KeyValuePair(Of UInteger, String)(1100UI, "Secugen Hamster"), New KeyValuePair(Of UInteger, String)(1200UI, "Ethentica"), New KeyValuePair(Of UInteger, String)(1300UI, "CrossMatch Verifier 300"), New KeyValuePair(Of UInteger, String)(1400UI, "Nitgen Fingkey Hamster"), New KeyValuePair(Of UInteger, String)(1500UI, "Testech Bio-i"), New KeyValuePair(Of UInteger, String)(1600UI, "Digent Izzix"), New KeyValuePair(Of UInteger, String)(1700UI, "Startek FM200"), New KeyValuePair(Of UInteger, String)(1800UI, "Fujitsu MBF200"), New KeyValuePair(Of UInteger, String)(1900UI, "Futronic FS80"), New KeyValuePair(Of UInteger, String)(2000UI, "LighTuning LTT-C500"), New KeyValuePair(Of UInteger, String)(2100UI, "Tacoma CMOS")}

        Private Shared ReadOnly vfeModesToIndexes As Dictionary(Of UInteger, Integer) = New Dictionary(Of UInteger, Integer)()

        Private Shared ReadOnly vfeTemplateSizes As KeyValuePair(Of VfeTemplateSize, String)() = New KeyValuePair(Of VfeTemplateSize, String)() {New KeyValuePair(Of VfeTemplateSize, String)(VfeTemplateSize.Small, "Small"), New KeyValuePair(Of VfeTemplateSize, String)(VfeTemplateSize.Large, "Large")}
        Private Shared ReadOnly vfeTemplateSizesToIndexes As Dictionary(Of VfeTemplateSize, Integer) = New Dictionary(Of VfeTemplateSize, Integer)()

        Private Shared ReadOnly vfeReturnedImages As KeyValuePair(Of VfeReturnedImage, String)() = New KeyValuePair(Of VfeReturnedImage, String)() {New KeyValuePair(Of VfeReturnedImage, String)(VfeReturnedImage.None, "None"), New KeyValuePair(Of VfeReturnedImage, String)(VfeReturnedImage.Binarized, "Binarized"), New KeyValuePair(Of VfeReturnedImage, String)(VfeReturnedImage.Skeletonized, "Skeletonized")}
        Private Shared ReadOnly vfeReturnedImagesToIndexes As Dictionary(Of VfeReturnedImage, Integer) = New Dictionary(Of VfeReturnedImage, Integer)()

        Private Shared ReadOnly vfmModes As KeyValuePair(Of UInteger, String)() = New KeyValuePair(Of UInteger, String)() {New KeyValuePair(Of UInteger, String)(0UI, "General"), New KeyValuePair(Of UInteger, String)(100UI, "DigitalPersona U.are.U"), New KeyValuePair(Of UInteger, String)(200UI, "BiometriKa FX2000"), New KeyValuePair(Of UInteger, String)(201UI, "BiometriKa FX3000"), New KeyValuePair(Of UInteger, String)(300UI, "Keytronic SecureDesktop"), New KeyValuePair(Of UInteger, String)(400UI, "Identix TouchView"), New KeyValuePair(Of UInteger, String)(401UI, "Identix DFR2090"), New KeyValuePair(Of UInteger, String)(500UI, "PreciseBiometrics 100CS"), New KeyValuePair(Of UInteger, String)(600UI, "Upek TouchChip"), New KeyValuePair(Of UInteger, String)(700UI, "IdenticatorTechnology DF90"), New KeyValuePair(Of UInteger, String)(800UI, "Authentec AF-S2"), New KeyValuePair(Of UInteger, String)(810UI, "Authentec AES4000"), New KeyValuePair(Of UInteger, String)(811UI, "Authentec AES2501B"), New KeyValuePair(Of UInteger, String)(900UI, "Atmel FingerChip"), New KeyValuePair(Of UInteger, String)(1000UI, "BMF BLP100"), New KeyValuePair(Of UInteger, String)(1100UI, "Secugen Hamster"), New KeyValuePair(Of UInteger, String)(1200UI, "Ethentica"), New KeyValuePair(Of UInteger, String)(1300UI, "CrossMatch Verifier 300"), New KeyValuePair(Of UInteger, String)(1400UI, "Nitgen Fingkey Hamster"), New KeyValuePair(Of UInteger, String)(1500UI, "Testech Bio-i"), New KeyValuePair(Of UInteger, String)(1600UI, "Digent Izzix"), New KeyValuePair(Of UInteger, String)(1700UI, "Startek FM200"), New KeyValuePair(Of UInteger, String)(1800UI, "Fujitsu MBF200"), New KeyValuePair(Of UInteger, String)(1900UI, "Futronic FS80"), New KeyValuePair(Of UInteger, String)(2000UI, "LighTuning LTT-C500"), New KeyValuePair(Of UInteger, String)(2100UI, "Tacoma CMOS")}
        Private Shared ReadOnly vfmModesToIndexes As Dictionary(Of UInteger, Integer) = New Dictionary(Of UInteger, Integer)()

        ''' <summary>
        ''' While this is False, Identify sets countThreshold to the full row count, so the
        ''' threshold check never ends the loop early.
        ''' </summary>
        Private Shared FPUseG As Boolean = False
        Private Shared FPGPercent As Boolean = True

        Private Shared FPUseMinimalMinutiaCount As Boolean = True
        ''' <summary>
        ''' Templates with fewer minutiae than this are rejected in both modes when
        ''' FPUseMinimalMinutiaCount is True.
        ''' </summary>
        Private Shared FPMinimalMinutiaCount As Integer = 10

        ''' <summary>
        ''' With False, identification stops at the first row that scores above zero, not at the
        ''' best row in the table.
        ''' </summary>
        Private Shared MatchAllDatabase As Boolean = False
        ''' <summary>
        ''' With False, only rows that score above zero are added to the results list.
        ''' </summary>
        Private Shared ShowAllMatchingResults As Boolean = False

        Private Shared FPUseGeneralization As Boolean = True

        ''' <summary>
        ''' Number of captures merged into one template when FPUseGeneralization is True. Clear
        ''' reads it on each reset, so a change takes effect at the next enrollment.
        ''' </summary>
        Public Shared FPGeneralizationTemplates As Integer = 3

        Private scannerMan As FPScannerMan

        ' Singleton Part
        Private Shared _instance As IUSBScanner

        ''' <summary>
        ''' The shared constructor builds the single instance before any member is first used.
        ''' </summary>
        Shared Sub New()
            _instance = New Verifinger()
        End Sub

        Private Sub New()

        End Sub

        Public Shared ReadOnly Property Instance As IUSBScanner
            Get
                Return _instance
            End Get
        End Property

#Region "Event"
        ''' <summary>
        ''' DisplayMessage carries every status and error text. PressEnrollFinger reports how many
        ''' captures have been accepted, and IdentificationResult reports the matched record's ID.
        ''' </summary>
        Event DisplayMessage(not_used As String) Implements IUSBScanner.DisplayMessage
        Event EnrollResult(IsSuccess As Boolean) Implements IUSBScanner.EnrollResult
        Event ErrorMessage(not_used As String) Implements IUSBScanner.ErrorMessage
        Event IdentificationResult(RecordID As Integer) Implements IUSBScanner.IdentificationResult
        Event PressEnrollFinger(FingerCount As Integer, is_not_used As Boolean) Implements IUSBScanner.PressEnrollFinger
#End Region


        ''' <summary>
        ''' Returns "Success" or an error text and never throws. FormObj is passed unchanged to
        ''' FPScannerMan.
        ''' </summary>
        Public Function InitializeScanner(Optional ByVal FormObj As Object = Nothing) As String Implements IUSBScanner.InitializeScanner
            Dim Result As String = ""
            Try
                ' The license check runs before the extractor and matcher are created. Without a
                ' license the method returns early, and the scanners are never started.
                If Not VFExtractor.IsRegistered Or Not VFMatcher.IsRegistered Then
                    Return "Please register your Verifinger License!"
                Else
                    VFExtractor = New VFExtractor()
                    VFMatcher = New VFMatcher()

                    ' Verifinger Setting
                    UpdateVerfingerSetting()
                    ' End of Verifinger Setting

                    If objVerifinger.CreateTable Then
                        ' The stored templates are loaded once here. Identification then runs
                        ' against this in-memory copy.
                        TemplateTable = objVerifinger.LoadTemplateTable()
                    End If

                    scannerMan = New FPScannerMan(FormObj)
                    ' Scanners attached later are wired through this event. Scanners already
                    ' present are handled by the loop below.
                    AddHandler scannerMan.ScannerAdded, AddressOf scannerMan_ScannerAdded

                    For Each scanner As FPScanner In scannerMan.Scanners
                        OnNewScanner(scanner)
                    Next

                    Result = "Success"
                End If
            Catch ex As Exception
                Result = ex.Message
            End Try

            Return Result
        End Function
        ''' <summary>
        ''' Capture is stopped on each scanner before the manager is disposed. Any exception, for
        ''' example from objects that were never created, is caught and returned as its message.
        ''' </summary>
        Public Function FinalizeScanner() As String Implements IUSBScanner.FinalizeScanner
            Try
                If scannerMan IsNot Nothing Then
                    For Each scanner As FPScanner In scannerMan.Scanners
                        scanner.StopCapturing()
                    Next
                    scannerMan.Dispose()
                End If

                VFExtractor.Dispose()
                VFMatcher.Dispose()

                Return "Success"
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Function GetEnrolledData(ByVal EmployeeID As Integer) As DataTable Implements IUSBScanner.GetEnrolledData
            Return objVerifinger.GetEnrolledData(EmployeeID)
        End Function

        ''' <summary>
        ''' Clearing the mode makes OnImage ignore later images. Resetting availableCount discards
        ''' the captures collected so far.
        ''' </summary>
        Public Function CancelEnroll() As Boolean Implements IUSBScanner.CancelEnroll
            OnImageMode = ""
            _isCancel = True
            availableCount = 0
            Return True
        End Function

        Public Function DeleteEnrollFinger(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean Implements IUSBScanner.DeleteEnrollFinger
            Return objVerifinger.DeleteEnrollFinger(EmployeeID, FingerIndex)
        End Function

        ''' <summary>
        ''' Clear also raises the first "Waiting for image" prompt.
        ''' </summary>
        Public Function StartEnroll(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean Implements IUSBScanner.StartEnroll
            OnImageMode = "Enroll"
            m_EmployeeID = EmployeeID
            m_FingerIndex = FingerIndex
            Clear()
            Return True
        End Function

        Private Sub Clear()
            ' With FPUseGeneralization True and FPGeneralizationTemplates 3, count becomes 3.
            ' ReDim templates(2) then gives slots 0 to 2.
            count = CInt(IIf(FPUseGeneralization, FPGeneralizationTemplates, 1))
            ReDim templates(count - 1)
            availableCount = 0
            m_template = Nothing

            LogWait()
        End Sub

        ''' <summary>
        ''' Only the mode is switched. Matching happens as each image arrives.
        ''' </summary>
        Public Function StartIdentification() As Boolean Implements IUSBScanner.StartIdentification
            OnImageMode = "Identify"
        End Function

        Public Function StopIdentification() As Boolean Implements IUSBScanner.StopIdentification
            OnImageMode = ""
        End Function

#Region "Scanner"
        Private Sub scannerMan_ScannerAdded(sender As Object, e As FPScannerManScannerEventArgs)
            Dim settings = My.MySettings.Default
            OnNewScanner(e.Scanner)
        End Sub


        ''' <summary>
        ''' Handlers are attached before capture starts, so the first image is not missed. A start
        ''' failure is reported as a message instead of being thrown, so the other scanners still
        ''' start.
        ''' </summary>
        Private Sub OnNewScanner(scanner As FPScanner)
            AddHandler scanner.FingerPlaced, AddressOf scanner_FingerPlaced
            AddHandler scanner.FingerRemoved, AddressOf scanner_FingerRemoved
            AddHandler scanner.ImageScanned, AddressOf scanner_ImageScanned

            Try
                scanner.StartCapturing()
            Catch ex As Exception
                Dim displayMessageTmp As String = String.Format("Error starting capturing on scanner {0}: {1}", scanner.ID, ex.Message)
                RaiseEvent DisplayMessage(displayMessageTmp)
            End Try
        End Sub

        Private Sub scanner_FingerPlaced(sender As Object, e As EventArgs)
            Dim scanner = DirectCast(sender, FPScanner)
            RaiseEvent DisplayMessage("Place Finger on " + scanner.ID)
        End Sub

        Private Sub scanner_FingerRemoved(sender As Object, e As EventArgs)

        End Sub

        Private Sub scanner_ImageScanned(sender As Object, ea As FPScannerImageScannedEventArgs)
            Dim scanner As FPScanner = DirectCast(sender, FPScanner)

            ' The event image is cloned so this handler owns its copy. The copy is disposed after
            ' OnImage returns, even when OnImage throws.
            Dim scannedImg As NGrayscaleImage = DirectCast(ea.Image.Clone(), NGrayscaleImage)
            Try
                OnImage(scannedImg, String.Format("Image scanned from scanner {0}", scanner.ID))
            Finally
                scannedImg.Dispose()
            End Try
        End Sub

#End Region


        ''' <summary>
        ''' Both branches clone the image again for extraction and dispose the clone in Finally. An
        ''' extraction error is reported and the image is dropped.
        ''' </summary>
        Private Sub OnImage(image As NGrayscaleImage, logText As String)

            If OnImageMode = "Identify" Then
                Dim tmpImg As NGrayscaleImage = DirectCast(image.Clone(), NGrayscaleImage)

                Dim sw As Stopwatch = Stopwatch.StartNew()
                Dim templateBuffer As Byte()
                Try
                    templateBuffer = VFExtractor.Extract(tmpImg, NFPosition.Unknown, NFImpressionType.LiveScanPlain)
                Catch ex As Exception
                    Dim displayMessageTmp As String = String.Format("Extraction error: {0}", ex.Message)
                    RaiseEvent DisplayMessage(displayMessageTmp)
                    Exit Sub
                Finally
                    tmpImg.Dispose()
                End Try
                sw.Stop()
                Dim record As NFRecord
                ' A Nothing template from Extract means the extractor produced no template.
                ' NFRecord is built only to read the minutia count.
                If templateBuffer Is Nothing Then
                    record = Nothing
                Else
                    record = New NFRecord(templateBuffer)
                End If

                If templateBuffer Is Nothing Then
                    Dim status As String = "Fingerprint image is of low quality"
                    RaiseEvent DisplayMessage(status)
                    Exit Sub
                End If

                ' Example: when FPMinimalMinutiaCount is 10, a template with 8 minutiae is
                ' reported and never reaches matching.
                If FPUseMinimalMinutiaCount AndAlso record.Minutiae.Count < FPMinimalMinutiaCount Then
                    Dim status As String = String.Format("Fingerprint minutia count ({0}) is less than minimal value {1}", record.Minutiae.Count, FPMinimalMinutiaCount)
                    RaiseEvent DisplayMessage(status)
                    Exit Sub
                End If

                ' Only templates that pass both quality gates are matched against TemplateTable.
                IdentifyEmployee(templateBuffer)


            ElseIf OnImageMode = "Enroll" Then
                ' The previous enrollment completed, so the buffers are reset before this image
                ' becomes capture 1 of the next enrollment.
                If availableCount = count Then
                    Clear()
                End If

                Dim tmpImg As NGrayscaleImage = DirectCast(image.Clone(), NGrayscaleImage)

                Dim sw As Stopwatch = Stopwatch.StartNew()
                Dim templateBuffer As Byte()
                Try
                    templateBuffer = VFExtractor.Extract(tmpImg, NFPosition.Unknown, NFImpressionType.LiveScanPlain)
                Catch ex As Exception
                    Dim displayMessageTmp As String = String.Format("Extraction error: {0}", ex.Message)
                    RaiseEvent DisplayMessage(displayMessageTmp)
                    Exit Sub
                Finally
                    tmpImg.Dispose()
                End Try
                sw.Stop()
                Dim record As NFRecord
                If templateBuffer Is Nothing Then
                    record = Nothing
                Else
                    record = New NFRecord(templateBuffer)
                End If

                ' The template is stored before the quality checks. A rejected one does not
                ' advance availableCount, so the next capture overwrites this slot.
                templates(availableCount) = templateBuffer

                If templateBuffer Is Nothing Then
                    Dim status As String = "Fingerprint image is of low quality"
                    RaiseEvent DisplayMessage(status)
                    Exit Sub
                End If

                Dim settings = My.MySettings.Default
                If FPUseMinimalMinutiaCount AndAlso record.Minutiae.Count < FPMinimalMinutiaCount Then
                    Dim status As String = String.Format("Fingerprint minutia count ({0}) is less than minimal value {1}", record.Minutiae.Count, FPMinimalMinutiaCount)
                    RaiseEvent DisplayMessage(status)
                    Exit Sub
                End If

                ' Example with count 3: the third accepted capture raises PressEnrollFinger(3,
                ' True) and then goes on to generalization.
                availableCount = availableCount + 1
                RaiseEvent PressEnrollFinger(availableCount, True)

                If availableCount = count Then
                    If FPUseGeneralization Then
                        Dim genTime As TimeSpan
                        Dim generalizedCount As Integer
                        sw = Stopwatch.StartNew()
                        Try
                            ' Merges the collected templates into one template. A Nothing result
                            ' or an exception ends the enrollment with EnrollResult(False) and
                            ' leaves availableCount equal to count.
                            templateBuffer = VFExtractor.Generalize(templates, generalizedCount)

                        Catch ex As Exception
                            Dim displayMessageTmp As String = String.Format("Generalization error: {0}", ex.Message)
                            RaiseEvent DisplayMessage(displayMessageTmp)
                            RaiseEvent EnrollResult(False)
                            Exit Sub
                        End Try
                        sw.Stop()
                        If templateBuffer Is Nothing Then
                            Dim displayMessageTmp As String = "Generalization failed"
                            RaiseEvent DisplayMessage(displayMessageTmp)
                            RaiseEvent EnrollResult(False)
                            Exit Sub
                        Else
                            record = New NFRecord(templateBuffer)
                        End If

                    End If

                    ' Without generalization, the single accepted capture is saved as it is.
                    m_template = templateBuffer
                    ' If Save returns False, EnrollResult(False) is raised and
                    ' EnrollResult(True) is not raised.
                    If Not objVerifinger.Save(m_EmployeeID, m_FingerIndex, templateBuffer) Then
                        RaiseEvent EnrollResult(False)
                        Exit Sub
                    End If
                    RaiseEvent EnrollResult(True)
                Else
                    ' The capture was accepted but more are needed, so the prompt for the next one
                    ' is raised.
                    LogWait()
                End If
            End If
        End Sub

        Private Sub LogWait()
            If count = 1 Then
                RaiseEvent DisplayMessage("Waiting for image 1 of 1.")
            Else
                ' Example: after 1 of 3 captures is accepted, the text is "Waiting for image 2 of
                ' 3".
                RaiseEvent DisplayMessage(String.Format("Waiting for image {0} of {1}", availableCount + 1, count))
            End If
        End Sub

        ''' <summary>
        ''' Errors from Identify are shown as messages. Both an empty table and no positive score
        ''' produce "Try Again".
        ''' </summary>
        Private Sub IdentifyEmployee(ByVal argTemplate As Byte())
            Dim results As List(Of MatchingResult) = Nothing
            Dim countThreshold As Integer
            Dim TotalRows As Integer = TemplateTable.Rows.Count
            Dim matchedCount As Integer
            Dim matchTime As TimeSpan

            Dim idenTime As TimeSpan

            Dim ResultEmp As MatchingResult?
            Dim usingG = FPUseG
            Try
                ResultEmp = Identify(argTemplate, MatchAllDatabase, ShowAllMatchingResults, matchedCount, countThreshold, results, matchTime, idenTime)
            Catch ex As Exception
                RaiseEvent DisplayMessage(ex.Message)
                Exit Sub
            End Try

            ' A matchedCount of 0 means no row was compared, for example when TemplateTable is
            ' empty.
            If matchedCount = 0 Then
                RaiseEvent DisplayMessage("Try Again")
            ElseIf Object.ReferenceEquals(ResultEmp, Nothing) Then
                RaiseEvent DisplayMessage("Try Again")
            Else
                ' RecordID is converted to Integer. The first MatchingResult argument comes from
                ' the row's EmployeeID column as a string.
                RaiseEvent IdentificationResult(CInt(ResultEmp.Value.RecordID))
            End If
        End Sub

        ''' <summary>
        ''' Runs one IdentifyStart, then one IdentifyNext per row, then IdentifyEnd on the matcher,
        ''' in that order. The best result is returned and the counts and timings go out through the
        ''' ByRef parameters.
        ''' </summary>
        Private Function Identify(ByVal template As Byte(), ByVal matchAll As Boolean, ByVal showAllResults As Boolean, ByRef matchedCount As Integer, ByRef countThreshold As Integer, ByRef results As List(Of MatchingResult), ByRef matchTime As TimeSpan, ByRef seTime As TimeSpan) As MatchingResult?
            Dim useG As Boolean = FPUseG
            Dim TotalRows As Integer = TemplateTable.Rows.Count
            ' IIf evaluates both branches. With FPUseG False the result is TotalRows, for example
            ' 50 for a 50-row table.
            countThreshold = CInt(IIf(useG, (TotalRows * (-(If(FPGPercent, 1, 0))) + 99) / CDbl(100), TotalRows))

            results = New List(Of MatchingResult)()
            Dim bestScore As Integer = 0
            Dim bestMR As MatchingResult? = Nothing
            matchedCount = 0

            Dim matchSw As New Stopwatch()
            Dim seSw As Stopwatch = Stopwatch.StartNew()
            Try
                ' IdentifyStart prepares the matcher with the probe template. Each IdentifyNext
                ' call then scores one stored template against it.
                VFMatcher.IdentifyStart(template)
            Catch ex As Exception
                Throw New ApplicationException(String.Format("Error starting identification: {0}", ex.Message))
            End Try
            seSw.Stop()

            Dim score As Integer
            ' Rows are scanned in table order. With matchAll False, the first row that scores
            ' above zero wins even if a later row would score higher.
            For Each row As DataRow In TemplateTable.Rows
                If matchedCount >= countThreshold Then
                    ' G limit was reached
                    Exit For
                End If

                matchSw.Start()
                Try
                    ' A score of zero is treated as no match, and a positive score as a match.
                    score = VFMatcher.IdentifyNext(DirectCast(row("Template"), Byte()))
                Catch ex As Exception
                    Throw New ApplicationException(String.Format("Error identifying: {0}", ex.Message))
                End Try
                matchSw.[Stop]()

                matchedCount += 1
                Dim mResult As MatchingResult? = Nothing
                ' mResult stays Nothing for a zero score, so bestMR below is only ever set from a
                ' positive score.
                If score <> 0 OrElse showAllResults Then
                    Dim matchResult As New MatchingResult(CStr(row("EmployeeID")), DirectCast(row("Template"), Byte()), score)
                    mResult = matchResult
                    results.Add(mResult.Value)
                End If

                ' A strict greater-than keeps the earliest row when two rows score the same.
                If score <> 0 AndAlso bestScore < score Then
                    bestScore = score
                    bestMR = mResult
                    If Not matchAll Then
                        Exit For
                    End If
                End If
            Next

            seSw.Start()
            Try
                ' IdentifyEnd runs after the loop, whether the loop finished or exited early. An
                ' exception inside the loop skips it, because that exception propagates.
                VFMatcher.IdentifyEnd()
            Catch ex As Exception
                Throw New ApplicationException(String.Format("Error ending identification: {0}", ex.Message))
            End Try
            seSw.[Stop]()
            matchTime = matchSw.Elapsed
            seTime = seSw.Elapsed

            Return bestMR
        End Function

        ''' <summary>
        ''' Each setting has its own Try with an empty Catch, so one rejected value does not stop
        ''' the later settings from being applied.
        ''' </summary>
        Private Sub UpdateVerfingerSetting()

            ' Extractor
            Try
                ' Quality is switched off here, so the QualityThreshold of 40 percent set next may
                ' not be applied during extraction.
                VFExtractor.UseQuality = False
            Catch
            End Try

            Try
                VFExtractor.QualityThreshold = VerifingerData.QualityFromPercent(40)
            Catch
            End Try

            Try
                VFExtractor.Mode = vfeModes(0).Key
            Catch
            End Try

            Try
                ' Index 1 of vfeTemplateSizes is Large, and index 1 of vfeReturnedImages below is
                ' Binarized.
                VFExtractor.TemplateSize = vfeTemplateSizes(1).Key
            Catch
            End Try

            Try
                VFExtractor.ReturnedImage = vfeReturnedImages(1).Key
            Catch
            End Try

            Try
                ' The same threshold text is used for generalization here and for matching below,
                ' and both converted through VerifingerData.
                VFExtractor.GeneralizationThreshold = VerifingerData.MatchingThresholdFromString("0.001 %")
            Catch
            End Try

            Try
                ' Allows up to 180 degrees of rotation between captures when they are generalized.
                ' The matcher below is given the same limit.
                VFExtractor.GeneralizationMaximalRotation = VerifingerData.MaximalRotationFromDegrees(180)
            Catch
            End Try
            ' End of Extractor

            ' Matcher
            Try
                VFMatcher.Mode = vfmModes(0).Key
            Catch
            End Try

            Try
                VFMatcher.MatchingThreshold = VerifingerData.MatchingThresholdFromString("0.001 %")
            Catch
            End Try

            Try
                VFMatcher.MaximalRotation = VerifingerData.MaximalRotationFromDegrees(180)
            Catch
            End Try
            ' End of Matcher
        End Sub

    End Class
End Namespace
