' Wraps a native activation library in a class bound to one product handle. A constructor first
' loads product details from a path or a byte array, then gets the handle for the supplied
' identifier. Most instance methods pass that handle to a P/Invoke declaration in NativeMethods
' and turn the integer result into a return value or an exception, often through
' GetExceptionFromError. Trial status reports arrive on a native thread through a callback kept
' alive in a field, and are forwarded to StatusChanged subscribers on the context captured by
' UseTrial, UseTrialVerifiedFromFile or ExtendTrial. So AddStatusChanged must be called, and one
' of those trial methods must succeed, before any status event can be raised.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

''' <summary>
''' Raised when the status of the trial or the activation changes.
''' </summary>
Public Delegate Sub StatusChangedHandler(ByVal sender As Object, ByVal e As StatusEventArgs)

''' <summary>
''' Wrapper around the native TurboActivate library for one product.
''' </summary>
Partial Public NotInheritable Class ProductActivator

    ''' <summary>
    ''' Native product handle from TA_GetHandle. It is set once in a constructor, which throws
    ''' rather than leave it at 0, and it is the first argument of nearly every native call.
    ''' </summary>
    Private ReadOnly handle As UInteger = 0
    ''' <summary>
    ''' Identifier given to the constructor, kept so GetProductId can return it.
    ''' </summary>
    Private triedFriendlyName As String
    ''' <summary>
    ''' Holds the synchronization context captured when a trial method succeeds. While it is
    ''' non-null, a native status report is forwarded; OnAsyncOperationCompleted clears it after one
    ''' delivery.
    ''' </summary>
    Private onAsyncOpComplete As AsyncOperation
    ''' <summary>
    ''' Keeps the delegate handed to native code referenced, so the garbage collector cannot collect
    ''' it while the library may still call through its function pointer.
    ''' </summary>
    Private nativeCallback As TrialCallback

    ''' <summary>
    ''' VB creates a hidden StatusChangedEvent field for this event; AddStatusChanged and
    ''' RemoveStatusChanged test it to know whether any subscriber is attached.
    ''' </summary>
    Private Event StatusChanged As StatusChangedHandler

    ''' <summary>
    ''' Optionally loads product details from a file, then gets the handle for data. Any failure
    ''' throws, so a constructed instance always holds a nonzero handle.
    ''' </summary>
    Public Sub New(ByVal data As String, Optional ByVal datFilePath As String = Nothing)
        ' In VB, comparing a string with Nothing treats an empty string as equal to Nothing, so
        ' both Nothing and "" skip the file step and go straight to the handle lookup.
        If datFilePath <> Nothing Then
            Dim patType As Integer = NativeMethods.TA_PDetsFromPath(datFilePath)
            Select Case patType
                ' Results 0 and 1 both count as success and fall through. For example, 1 continues
                ' to the handle lookup, 8 raises InvalidHandleException, and 5 reaches Case Else.
                Case 0, 1
                Case 8
                    Throw New InvalidHandleException()
                Case Else
                    Throw New ActivationException(ResourceStrings.dy(2005399386))
            End Select
        End If

        Me.triedFriendlyName = data
        ' TA_GetHandle returns Integer; CUInt converts it for the UInteger field, and a result of
        ' 0 means no handle was obtained.
        Me.handle = CUInt(NativeMethods.TA_GetHandle(data))
        If Me.handle = 0 Then
            Throw New InvalidHandleException()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the path constructor, but product details come from an in-memory buffer and
    ''' the whole array length is passed. A Nothing array fails with NullReferenceException at
    ''' .Length, before any native call.
    ''' </summary>
    Public Sub New(ByVal data As String, ByVal datFileContents As Byte())
        Dim patType As Integer = NativeMethods.TA_PDetsFromByteArray(datFileContents, datFileContents.Length)
        Select Case patType
            Case 0, 1
            Case 8
                Throw New InvalidHandleException()
            Case Else
                Throw New ActivationException(ResourceStrings.dy(2005399386))
        End Select

        Me.triedFriendlyName = data
        Me.handle = CUInt(NativeMethods.TA_GetHandle(data))
        If Me.handle = 0 Then
            Throw New InvalidHandleException()
        End If
    End Sub

    ''' <summary>
    ''' Returns the identifier the handle was obtained with.
    ''' </summary>
    Public Function GetProductId() As String
        Return Me.triedFriendlyName
    End Function

    ''' <summary>
    ''' Registers the native callback only when the first subscriber is added; later subscribers are
    ''' only attached to the event. The throw comes before AddHandler, so a failed registration
    ''' leaves the handler unattached.
    ''' </summary>
    Public Sub AddStatusChanged(ByVal value As StatusChangedHandler)
        If StatusChangedEvent Is Nothing Then
            ' Stored in a field rather than a local so the delegate outlives this call while
            ' native code holds the pointer.
            Me.nativeCallback = New TrialCallback(AddressOf OnTrialCallback)

            Dim ret As Integer = NativeMethods.TA_SetTrialCallback(Me.handle, Me.nativeCallback)
            If ret <> 0 Then
                ' Result 27 gets MessageTextFive, the same type GetExceptionFromError uses for 27;
                ' every other nonzero result gets a generic ActivationException.
                If ret = 27 Then
                    Throw New MessageTextFive()
                End If

                Throw New ActivationException(ResourceStrings.dy(2005399301))
            End If
        End If

        AddHandler StatusChanged, value
    End Sub

    ''' <summary>
    ''' When removal leaves no subscriber, the handler is re-attached and an ActivationException is
    ''' thrown, so once subscribed the event keeps at least one handler. The same path runs when
    ''' nothing was subscribed: value ends up attached and the exception is still thrown.
    ''' </summary>
    Public Sub RemoveStatusChanged(ByVal value As StatusChangedHandler)
        RemoveHandler StatusChanged, value

        If StatusChangedEvent Is Nothing Then
            AddHandler StatusChanged, value
            Throw New ActivationException(ResourceStrings.dy(2005399328))
        End If
    End Sub

    Private Sub RaiseStatusChanged(ByVal sender As Object, ByVal e As StatusEventArgs)
        RaiseEvent StatusChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Maps a nonzero native result to an exception object, which the caller then throws. Only code
    ''' 1 and unlisted codes put funcName in the message, and unlisted codes also append the number.
    ''' For example, code 7 with funcName f gives f plus the resource text plus "7". Codes 17, 21
    ''' and 22 are not listed here, so the genuineness checks turn them into return values before
    ''' calling this.
    ''' </summary>
    Private Shared Function GetExceptionFromError(ByVal errorCode As Integer, ByVal funcName As String) As ActivationException
        Dim ex As ActivationException
        Select Case errorCode
            Case 1
                ex = New ActivationException(funcName & ResourceStrings.dy(2005399550))
            Case 2
                ex = New MessageTextFourteen()
            Case 3
                ex = New MessageTextFour()
            Case 4
                ex = New MessageTextNine()
            Case 5
                ex = New AccessDeniedException()
            Case 6
                ex = New ActivationLimitException()
            Case 9
                ex = New NetworkActivationException()
            Case 11
                ex = New ResourceStringThree()
            Case 12
                ex = New ActivationServerException()
            Case 13
                ex = New MessageTextFifteen()
            Case 15
                ex = New FeatureNotFoundException()
            Case 16
                ex = New ProductKeyRevokedException()
            Case 20
                ex = New MessageTextSeven()
            Case 24
                ex = New MessageTextThirteen()
            Case 25
                ex = New MessageTextTen()
            Case 26
                ex = New ResourceStringFour()
            Case 27
                ex = New MessageTextFive()
            Case 28
                ex = New ResourceStringOne()
            Case 29
                ex = New MessageTextOne()
            Case 30
                ex = New MessageTextSix()
            Case 31
                ex = New MessageTextSixteen()
            Case 32
                ex = New LicenseDialog()
            Case 33
                ex = New MessageTextEight()
            Case 34
                ex = New ProductDialog()
            Case 35
                ex = New MessageTextTwelve()
            Case 36
                ex = New ReportDialog()
            Case Else
                ex = New ActivationException(funcName & ResourceStrings.dy(2005399430) & errorCode.ToString())
        End Select
        Return ex
    End Function

    ''' <summary>
    ''' Called by native code, on a thread it picks, with the new status value. It does nothing
    ''' unless a trial method has set onAsyncOpComplete. Otherwise it wraps the status in
    ''' StatusEventArgs and posts it to the captured context, so handlers run there rather than on
    ''' the native thread.
    ''' </summary>
    Private Sub OnTrialCallback(ByVal status As UInteger)
        If Me.onAsyncOpComplete IsNot Nothing Then
            Dim e As New StatusEventArgs()
            ' The raw UInteger is cast to ActivationStatus without a range check, so a value with
            ' no named member passes through as a plain number.
            e.SetStatus(CType(status, ActivationStatus))
            ' PostOperationCompleted also ends the AsyncOperation, so the same object cannot post
            ' again. OnAsyncOperationCompleted clears the field, and a later trial call creates a
            ' new one.
            Me.onAsyncOpComplete.PostOperationCompleted(New SendOrPostCallback(AddressOf OnAsyncOperationCompleted), e)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the captured context. The field is cleared before the event is raised, so a handler
    ''' that calls UseTrial again gets a fresh operation. The sender is Nothing, not this instance.
    ''' </summary>
    Private Sub OnAsyncOperationCompleted(ByVal state As Object)
        Dim e As StatusEventArgs = CType(state, StatusEventArgs)
        Me.onAsyncOpComplete = Nothing
        RaiseEvent StatusChanged(Nothing, e)
    End Sub

    ''' <summary>
    ''' A Nothing or empty id sends a null options pointer through the IntPtr overload; any other id
    ''' is sent inside an ActivationRequestData structure passed by reference.
    ''' </summary>
    Public Sub Activate(ByVal id As String)
        Dim ret As Integer

        If id <> Nothing Then
            Dim actOpts As New NativeMethods.ActivationRequestData() With {.ProductKey = id}
            ' Marshal.SizeOf measures the marshaled layout: a 4-byte Size plus one string pointer.
            ' For example, that is 8 in a 32-bit process and 16 in a 64-bit one once padding
            ' aligns the pointer.
            actOpts.Size = CUInt(Marshal.SizeOf(actOpts))

            ret = NativeMethods.TA_Activate(Me.handle, actOpts)
        Else
            ret = NativeMethods.TA_Activate(Me.handle, IntPtr.Zero)
        End If

        If ret <> 0 Then
            ' The function-name text reaches the message only for code 1 or unlisted codes.
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005399483))
        End If
    End Sub

    ''' <summary>
    ''' Same handling of id as Activate, including the empty-string case, but path is also passed to
    ''' TA_ActivationRequestToFile.
    ''' </summary>
    Public Sub ActivationRequestToFile(ByVal path As String, ByVal id As String)
        Dim ret As Integer

        If id <> Nothing Then
            Dim actOpts As New NativeMethods.ActivationRequestData() With {.ProductKey = id}
            actOpts.Size = CUInt(Marshal.SizeOf(actOpts))

            ret = NativeMethods.TA_ActivationRequestToFile(Me.handle, path, actOpts)
        Else
            ret = NativeMethods.TA_ActivationRequestToFile(Me.handle, path, IntPtr.Zero)
        End If

        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395528))
        End If
    End Sub

    ''' <summary>
    ''' Returns nothing on success; a nonzero result goes through GetExceptionFromError.
    ''' </summary>
    Public Sub ActivateFromFile(ByVal licenseFile As String)
        Dim ret As Integer = NativeMethods.TA_ActivateFromFile(Me.handle, licenseFile)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395566))
        End If
    End Sub

    ''' <summary>
    ''' Here 1 is a normal result: 0 returns True, 1 returns False, and only other codes throw.
    ''' </summary>
    Public Function CheckAndSaveKey(ByVal pkey As String, ByVal flags As LicenseScope) As Boolean
        Dim ret As Integer = NativeMethods.TA_CheckAndSavePKey(Me.handle, pkey, flags)
        Select Case ret
            Case 0
                Return True
            Case 1
                Return False
            Case Else
                Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395575))
        End Select
    End Function

    Public Sub Deactivate(ByVal removePKey As Boolean)
        ' IIf returns Object, so the chosen byte is converted back with CByte: True sends 1 and
        ' False sends 0.
        Dim ret As Integer = NativeMethods.TA_Deactivate(Me.handle, CByte(IIf(removePKey, CByte(1), CByte(0))))
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395484))
        End If
    End Sub

    Public Sub DeactivationRequestToFile(ByVal path As String, ByVal removePKey As Boolean)
        Dim ret As Integer = NativeMethods.TA_DeactivationRequestToFile(Me.handle, path, CByte(IIf(removePKey, CByte(1), CByte(0))))
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395503))
        End If
    End Sub

    ''' <summary>
    ''' Calls the native function twice. The first call, with no buffer and size 0, is read as the
    ''' needed length; the buffer is sized to it, and the second call fills it. Result 27 throws
    ''' MessageTextFive, while any other nonzero result returns Nothing instead of throwing.
    ''' </summary>
    Public Function GetExtraData() As String
        Dim len As Integer = NativeMethods.TA_GetExtraData(Me.handle, Nothing, 0)
        Dim buf As New StringBuilder(len)

        Select Case NativeMethods.TA_GetExtraData(Me.handle, buf, len)
            Case 0
                Return buf.ToString()
            Case 27
                Throw New MessageTextFive()
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Passes Nothing as the default. A failed lookup and an empty value both compare equal to
    ''' Nothing in VB, so both throw here.
    ''' </summary>
    Public Function GetFeatureValue(ByVal featureName As String) As String
        Dim value As String = GetFeatureValue(featureName, Nothing)
        If value = Nothing Then
            Throw New ActivationException(ResourceStrings.dy(2005395663))
        End If
        Return value
    End Function

    ''' <summary>
    ''' Uses the same size-then-fill pair of calls as GetExtraData. Result 27 throws
    ''' MessageTextFive, and every other nonzero result returns defaultValue; for example, a failing
    ''' lookup with default "x" yields "x".
    ''' </summary>
    Public Function GetFeatureValue(ByVal featureName As String, ByVal defaultValue As String) As String
        Dim len As Integer, ret As Integer
        Dim buf As StringBuilder

        len = NativeMethods.TA_GetFeatureValue(Me.handle, featureName, Nothing, 0)
        buf = New StringBuilder(len)
        ret = NativeMethods.TA_GetFeatureValue(Me.handle, featureName, buf, len)

        Select Case ret
            Case 0
                Return buf.ToString()
            Case 27
                Throw New MessageTextFive()
        End Select

        Return defaultValue
    End Function

    Public Function GetProductKey() As String
        ' Uses a fixed capacity of 35 characters instead of a length query; the same 35 is passed
        ' to the native call.
        Dim buf As New StringBuilder(35)

        ' Codes are mapped here without GetExceptionFromError: 2 and 27 get their own types, and
        ' any other nonzero code gets a generic ActivationException.
        Select Case NativeMethods.TA_GetPKey(Me.handle, buf, 35)
            Case 2
                Throw New MessageTextFourteen()
            Case 27
                Throw New MessageTextFive()
            Case 0
                Return buf.ToString()
            Case Else
                Throw New ActivationException(ResourceStrings.dy(2005395597))
        End Select
    End Function

    ''' <summary>
    ''' 0 means activated and 1 means not; any other code throws.
    ''' </summary>
    Public Function IsActivated() As Boolean
        Dim ret As Integer = NativeMethods.TA_IsActivated(Me.handle)
        Select Case ret
            Case 0
                Return True
            Case 1
                Return False
            Case Else
                Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395624))
        End Select
    End Function

    ''' <summary>
    ''' dateToCheck is passed as text unchanged. 0 returns True, 1 returns False, and other codes
    ''' throw.
    ''' </summary>
    Public Function IsDateValid(ByVal dateToCheck As String, ByVal flags As CheckMode) As Boolean
        Dim ret As Integer = NativeMethods.TA_IsDateValid(Me.handle, dateToCheck, flags)
        Select Case ret
            Case 0
                Return True
            Case 1
                Return False
            Case Else
                Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395642))
        End Select
    End Function

    ''' <summary>
    ''' Several non-success codes become return values instead of exceptions: 0 gives Genuine, 22
    ''' GenuineFeaturesChanged, 4 InternetError, 1, 3 or 6 NotGenuine, and 17 NotGenuineInVM. Any
    ''' other code, such as 21, goes through GetExceptionFromError and throws.
    ''' </summary>
    Public Function IsGenuine() As GenuineStatus
        Dim ret As Integer = NativeMethods.TA_IsGenuine(Me.handle)
        Select Case ret
            Case 0
                Return GenuineStatus.Genuine
            Case 22
                Return GenuineStatus.GenuineFeaturesChanged
            Case 4
                Return GenuineStatus.InternetError
            Case 1, 3, 6
                Return GenuineStatus.NotGenuine
            Case 17
                Return GenuineStatus.NotGenuineInVM
            Case Else
                Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395780))
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as IsGenuine, except that 21 also returns InternetError instead of throwing.
    ''' The options structure is passed by reference with Size set to its marshaled size.
    ''' </summary>
    Public Function IsGenuineEx(ByVal graceDays As UInteger, ByVal intervalDays As UInteger, ByVal skipOffline As Boolean, ByVal offlineShowInetError As Boolean) As GenuineStatus
        Dim opts As New NativeMethods.GenuineCheckData() With {.GracePeriodDays = graceDays, .IntervalDays = intervalDays, .Flags = NativeMethods.ValidationFlags.None}
        opts.Size = CUInt(Marshal.SizeOf(opts))

        ' OfflineShowInetError is added only when skipOffline is True. So skipOffline False with
        ' offlineShowInetError True still sends None, while both True sends SkipOffline Or
        ' OfflineShowInetError.
        If skipOffline Then
            opts.Flags = NativeMethods.ValidationFlags.SkipOffline
            If offlineShowInetError Then
                opts.Flags = opts.Flags Or NativeMethods.ValidationFlags.OfflineShowInetError
            End If
        End If

        Dim ret As Integer = NativeMethods.TA_IsGenuineEx(Me.handle, opts)
        Select Case ret
            Case 0
                Return GenuineStatus.Genuine
            Case 22
                Return GenuineStatus.GenuineFeaturesChanged
            Case 4, 21
                Return GenuineStatus.InternetError
            Case 1, 3, 6
                Return GenuineStatus.NotGenuine
            Case 17
                Return GenuineStatus.NotGenuineInVM
            Case Else
                Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395796))
        End Select
    End Function

    ''' <summary>
    ''' flags goes to the native days-between-checks parameter and graceDetails to the grace-days
    ''' parameter. The library writes days and a one-character flag through references.
    ''' </summary>
    Public Function GetGenuineDays(ByVal flags As UInteger, ByVal graceDetails As UInteger, ByRef isLeased As Boolean) As UInteger
        Dim ret As Integer
        Dim days As UInteger = 0
        Dim leased As Char = ControlChars.NullChar

        ret = NativeMethods.TA_GenuineDays(Me.handle, flags, graceDetails, days, leased)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395814))
        End If

        ' Only ChrW(1) gives True; any other character, including the initial NullChar left
        ' untouched, gives False.
        isLeased = (leased = ChrW(1))
        Return days
    End Function

    ''' <summary>
    ''' Only 27 throws. 0 returns True and every other code returns False, so errors that other
    ''' methods raise become a plain False here.
    ''' </summary>
    Public Function IsProductKeyValid() As Boolean
        Dim ret As Integer = NativeMethods.TA_IsProductKeyValid(Me.handle)
        If ret = 0 Then
            Return True
        ElseIf ret = 27 Then
            Throw New MessageTextFive()
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The native call takes no handle. A nonzero result gets a fixed message with no code in it,
    ''' not GetExceptionFromError.
    ''' </summary>
    Public Sub SetCustomProxy(ByVal proxy As String)
        If NativeMethods.TA_SetCustomProxy(proxy) <> 0 Then
            Throw New ActivationException(ResourceStrings.dy(2005395824))
        End If
    End Sub

    ''' <summary>
    ''' days starts at 0 and is returned only after the native call reports success; any nonzero
    ''' result throws first.
    ''' </summary>
    Public Function GetTrialDaysRemaining(ByVal flags As LicenseScope) As UInteger
        Dim ret As Integer
        Dim days As UInteger = 0
        ret = NativeMethods.TA_TrialDaysRemaining(Me.handle, flags, days)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395758))
        End If
        Return days
    End Function

    ''' <summary>
    ''' After a successful call, creates the AsyncOperation that lets OnTrialCallback forward status
    ''' reports. An existing one is reused, and a failed call leaves the field as it was.
    ''' </summary>
    Public Sub UseTrial(ByVal flags As LicenseScope, ByVal extraData As String)
        Dim ret As Integer = NativeMethods.TA_UseTrial(Me.handle, flags, extraData)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395761))
        End If
        If Me.onAsyncOpComplete Is Nothing Then
            Me.onAsyncOpComplete = AsyncOperationManager.CreateOperation(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Unlike UseTrial and UseTrialVerifiedFromFile, this does not create an AsyncOperation, so it
    ''' does not enable status forwarding on its own.
    ''' </summary>
    Public Sub UseTrialVerifiedRequest(ByVal filePath As String, ByVal extraData As String)
        Dim ret As Integer = NativeMethods.TA_UseTrialVerifiedRequest(Me.handle, filePath, extraData)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395910))
        End If
    End Sub

    ''' <summary>
    ''' Enables status forwarding the same way UseTrial does, once the native call succeeds.
    ''' </summary>
    Public Sub UseTrialVerifiedFromFile(ByVal filePath As String, ByVal flags As LicenseScope)
        Dim ret As Integer = NativeMethods.TA_UseTrialVerifiedFromFile(Me.handle, filePath, flags)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395940))
        End If
        If Me.onAsyncOpComplete Is Nothing Then
            Me.onAsyncOpComplete = AsyncOperationManager.CreateOperation(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The native call takes its arguments in a different order from this signature, flags before
    ''' trialExtension. It also enables status forwarding after success.
    ''' </summary>
    Public Sub ExtendTrial(ByVal trialExtension As String, ByVal flags As LicenseScope)
        Dim ret As Integer = NativeMethods.TA_ExtendTrial(Me.handle, flags, trialExtension)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395845))
        End If
        If Me.onAsyncOpComplete Is Nothing Then
            Me.onAsyncOpComplete = AsyncOperationManager.CreateOperation(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Nonzero results go through GetExceptionFromError.
    ''' </summary>
    Public Sub SetCustomActDataPath(ByVal path As String)
        Dim ret As Integer = NativeMethods.TA_SetCustomActDataPath(Me.handle, path)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395863))
        End If
    End Sub

    ''' <summary>
    ''' Shared, so it needs no handle or instance. Version takes major, minor, build, revision, so
    ''' patch_level becomes Version.Build and the native fourth value becomes Version.Revision; for
    ''' example, 4, 0, 9, 3 gives 4.0.9.3. CInt raises OverflowException for any part above
    ''' Integer.MaxValue.
    ''' </summary>
    Public Shared Function GetLibraryVersion() As Version
        Dim ret As Integer

        Dim major As UInteger = 0
        Dim minor As UInteger = 0
        Dim patch_level As UInteger = 0
        Dim build As UInteger = 0

        ret = NativeMethods.TA_GetVersion(major, minor, patch_level, build)
        If ret <> 0 Then
            Throw GetExceptionFromError(ret, ResourceStrings.dy(2005395896))
        End If

        Return New Version(CInt(Int(major)), CInt(Int(minor)), CInt(Int(patch_level)), CInt(Int(build)))
    End Function

    Partial Private NotInheritable Class NativeMethods

        ''' <summary>
        ''' Every import here targets the same DLL with Unicode strings and the Cdecl convention.
        ''' Changing a parameter type, ByRef/ByVal or the convention changes what the library
        ''' receives.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_GetHandle", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GetHandle(ByVal versionGuid As String) As Integer
        End Function

        ''' <summary>
        ''' Two overloads share the TA_Activate entry point; this one passes the structure by
        ''' reference, that is, as a pointer to it.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_Activate", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_Activate(ByVal handle As UInteger, ByRef options As ActivationRequestData) As Integer
        End Function

        ''' <summary>
        ''' This overload lets callers pass IntPtr.Zero as a null options pointer.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_Activate", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_Activate(ByVal handle As UInteger, ByVal options As IntPtr) As Integer
        End Function

        ''' <summary>
        ''' Same overload pair as TA_Activate: a structure pointer or a null pointer.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_ActivationRequestToFile", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_ActivationRequestToFile(ByVal handle As UInteger, ByVal filename As String, ByRef options As ActivationRequestData) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_ActivationRequestToFile", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_ActivationRequestToFile(ByVal handle As UInteger, ByVal filename As String, ByVal options As IntPtr) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_ActivateFromFile", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_ActivateFromFile(ByVal handle As UInteger, ByVal filename As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_CheckAndSavePKey", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_CheckAndSavePKey(ByVal handle As UInteger, ByVal productKey As String, ByVal flags As LicenseScope) As Integer
        End Function

        ''' <summary>
        ''' eraseKey is a single byte, 1 or 0, as built by Deactivate and DeactivationRequestToFile.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_Deactivate", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_Deactivate(ByVal handle As UInteger, ByVal eraseKey As Byte) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_DeactivationRequestToFile", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_DeactivationRequestToFile(ByVal handle As UInteger, ByVal filename As String, ByVal eraseKey As Byte) As Integer
        End Function

        ''' <summary>
        ''' With lpValueStr Nothing and cchValue 0, the wrappers read the result as the required
        ''' length; otherwise it is read as a status code.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_GetExtraData", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GetExtraData(ByVal handle As UInteger, ByVal lpValueStr As StringBuilder, ByVal cchValue As Integer) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_GetFeatureValue", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GetFeatureValue(ByVal handle As UInteger, ByVal featureName As String, ByVal lpValueStr As StringBuilder, ByVal cchValue As Integer) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_GetPKey", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GetPKey(ByVal handle As UInteger, ByVal lpValueStr As StringBuilder, ByVal cchValue As Integer) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_IsActivated", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_IsActivated(ByVal handle As UInteger) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_IsDateValid", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_IsDateValid(ByVal handle As UInteger, ByVal dateToCheck As String, ByVal flags As CheckMode) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_IsGenuine", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_IsGenuine(ByVal handle As UInteger) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_IsGenuineEx", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_IsGenuineEx(ByVal handle As UInteger, ByRef options As GenuineCheckData) As Integer
        End Function

        ''' <summary>
        ''' daysRemaining and inGracePeriod are written by the library through the references.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_GenuineDays", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GenuineDays(ByVal handle As UInteger, ByVal nDaysBetweenChecks As UInteger, ByVal nGraceDaysOnInetErr As UInteger, ByRef daysRemaining As UInteger, ByRef inGracePeriod As Char) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_IsProductKeyValid", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_IsProductKeyValid(ByVal handle As UInteger) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_SetCustomProxy", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_SetCustomProxy(ByVal proxy As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_TrialDaysRemaining", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_TrialDaysRemaining(ByVal handle As UInteger, ByVal useTrialFlags As LicenseScope, ByRef daysRemaining As UInteger) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_UseTrial", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_UseTrial(ByVal handle As UInteger, ByVal flags As LicenseScope, ByVal extraData As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_UseTrialVerifiedRequest", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_UseTrialVerifiedRequest(ByVal handle As UInteger, ByVal filename As String, ByVal extraData As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_UseTrialVerifiedFromFile", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_UseTrialVerifiedFromFile(ByVal handle As UInteger, ByVal filename As String, ByVal flags As LicenseScope) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_ExtendTrial", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_ExtendTrial(ByVal handle As UInteger, ByVal useTrialFlags As LicenseScope, ByVal trialExtension As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_PDetsFromPath", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_PDetsFromPath(ByVal filename As String) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_PDetsFromByteArray", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_PDetsFromByteArray(ByVal buffer As Byte(), ByVal length As Integer) As Integer
        End Function

        <DllImport("TurboActivate.dll", EntryPoint:="TA_SetCustomActDataPath", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_SetCustomActDataPath(ByVal handle As UInteger, ByVal directory As String) As Integer
        End Function

        ''' <summary>
        ''' The delegate is marshaled to a function pointer, so the caller must keep it referenced;
        ''' AddStatusChanged does this through nativeCallback.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_SetTrialCallback", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_SetTrialCallback(ByVal handle As UInteger, ByVal callback As TrialCallback) As Integer
        End Function

        ''' <summary>
        ''' All four parts are Out-only; the wrapper still initialises them to 0 first.
        ''' </summary>
        <DllImport("TurboActivate.dll", EntryPoint:="TA_GetVersion", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function TA_GetVersion(<Out()> ByRef major As UInteger, <Out()> ByRef minor As UInteger, <Out()> ByRef build As UInteger, <Out()> ByRef revision As UInteger) As Integer
        End Function

        ''' <summary>
        ''' Sequential layout keeps the fields in declared order, with Size first, so reordering
        ''' them changes what the native side reads.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
        Public Structure GenuineCheckData
            Public Size As UInteger
            Public Flags As ValidationFlags
            Public GracePeriodDays As UInteger
            Public IntervalDays As UInteger
        End Structure

        ''' <summary>
        ''' Size comes first, then ProductKey, marshaled as a pointer to a null-terminated UTF-16
        ''' string.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
        Public Structure ActivationRequestData
            Public Size As UInteger
            <MarshalAs(UnmanagedType.LPWStr)>
            Public ProductKey As String
        End Structure

    End Class

    ''' <summary>
    ''' The Cdecl attribute makes the function pointer built from this delegate use the same
    ''' convention as the imports.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
    Private Delegate Sub TrialCallback(ByVal status As UInteger)

End Class

''' <summary>
''' Carries one ActivationStatus value through StatusChanged; OnTrialCallback sets it and handlers
''' read it with GetStatus.
''' </summary>
Public NotInheritable Class StatusEventArgs
    Inherits EventArgs

    Private status As ActivationStatus

    Public Function GetStatus() As ActivationStatus
        Return Me.status
    End Function

    Public Sub SetStatus(ByVal value As ActivationStatus)
        Me.status = value
    End Sub
End Class

''' <summary>
''' Exception type GetExceptionFromError uses for native code 9; its message comes from a fixed
''' resource entry.
''' </summary>
Public NotInheritable Class NetworkActivationException
    Inherits ActivationException
    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005399126))
    End Sub
End Class
