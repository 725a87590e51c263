' Loads a managed assembly embedded as a manifest resource, first straight from its bytes. If that
' throws, it writes the bytes to a file in a fixed folder under the temp path and loads that file,
' or passes the file to kernel32 LoadLibrary when it is not managed. Successful managed loads are
' stored by full name in a shared dictionary read by GetLoadedAssembly. The file on disk is
' rewritten only when its SHA-1 hash differs from the resource's.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Public NotInheritable Class AssemblyLoader

    <DllImport("kernel32.dll", EntryPoint:="LoadLibrary")>
    Private Shared Function LoadLibrary(fileName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Nothing until the first load, which GetLoadedAssembly treats as empty. Keys are
    ''' Assembly.FullName, matched exactly.
    ''' </summary>
    Private Shared loadedAssemblies As Dictionary(Of String, Assembly) = Nothing
    Private Shared tempFolderName As String = ResourceStrings.dy(2005400379)

    Public Shared Sub LoadEmbeddedAssembly(resourceName As String, fileName As String)
        If loadedAssemblies Is Nothing Then
            loadedAssemblies = New Dictionary(Of String, Assembly)()
        End If

        Dim loaded As Assembly
        Dim filePath As String
        Dim resourceStream As Stream
        Dim bytes As Byte() = Nothing

        loaded = Nothing
        resourceStream = Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
        Using resourceStream
            ' A missing resource gives a Nothing stream, which Using accepts, so this check is
            ' what reports it.
            If resourceStream Is Nothing Then
                Throw New Exception(resourceName & ResourceStrings.dy(2005400556))
            End If

            bytes = New Byte(CInt(resourceStream.Length) - 1) {}
            resourceStream.Read(bytes, 0, CInt(resourceStream.Length))

            Try
                ' A native image throws here, and the empty Catch sends it on to the file path. A
                ' duplicate name in Add does the same.
                loaded = Assembly.Load(bytes)
                loadedAssemblies.Add(loaded.FullName, loaded)
                Return
            Catch ex As Exception
            End Try
        End Using

        Dim upToDate As Boolean = False
        filePath = String.Empty
        Dim folder As String = Path.Combine(Path.GetTempPath(), tempFolderName)

        If Not Directory.Exists(folder) Then
            Directory.CreateDirectory(folder)
        End If

        Using sha As New SHA1CryptoServiceProvider()
            Dim existingHash As String
            ' Both hashes go through the same ToString and Replace, so equal bytes give equal
            ' strings.
            Dim newHash As String = BitConverter.ToString(sha.ComputeHash(bytes)).Replace(ResourceStrings.dy(2005400449), String.Empty)

            filePath = Path.Combine(folder, fileName)
            existingHash = String.Empty

            If File.Exists(filePath) Then
                Try
                    ' ReadWrite sharing lets the file be read while another process holds it open.
                    ' A read error is reported and leaves existingHash empty, so the file is
                    ' rewritten.
                    Using fileStream As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Using memory As New MemoryStream()
                            fileStream.CopyTo(memory)
                            Dim fileBytes As Byte() = memory.ToArray()
                            existingHash = BitConverter.ToString(sha.ComputeHash(fileBytes)).Replace(ResourceStrings.dy(2005400449), String.Empty)
                        End Using
                    End Using
                Catch ex As Exception
                    Call New synoTro.clsErrorHandler(ResourceStrings.dy(2005400473), ex).handleError(True)
                End Try

                If newHash = existingHash Then
                    upToDate = True
                Else
                    upToDate = False
                End If
            Else
                upToDate = False
            End If
        End Using

        If Not upToDate Then
            ' A write failure, such as a locked file, is not caught and reaches the caller.
            File.WriteAllBytes(filePath, bytes)
        End If

        Try
            loaded = Assembly.LoadFile(filePath)
            loadedAssemblies.Add(loaded.FullName, loaded)
        Catch ex As Exception
            ' The module handle is discarded, so nothing is added to the dictionary and
            ' GetLoadedAssembly cannot find it.
            LoadLibrary(filePath)
        End Try
    End Sub

    Public Shared Function GetLoadedAssembly(fullName As String) As Assembly
        Dim result As Assembly

        If loadedAssemblies Is Nothing OrElse loadedAssemblies.Count = 0 Then
            result = Nothing
        ElseIf loadedAssemblies.ContainsKey(fullName) Then
            result = loadedAssemblies(fullName)
        Else
            result = Nothing
        End If

        Return result
    End Function

    Public Shared Function GetTempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), tempFolderName)

        If Not Directory.Exists(folder) Then
            Directory.CreateDirectory(folder)
        End If

        Return folder
    End Function

End Class
