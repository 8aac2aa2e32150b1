Imports System.Runtime.InteropServices
Imports System.Text

Public Class IniFiles
    Implements IDisposable

#Region "Win32 API calls to read/write INI Files"

    'This code will work on either Windows 95, 98 or NT
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileInt Lib "kernel32.dll" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function FlushPrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As Int32, ByVal lpKeyName As Int32, ByVal lpString As Int32, ByVal lpFileName As String) As Integer
#End Region

    Public Shared ReadOnly Property CurrentDir() As String
        Get
            Dim strCurrentDir As String = My.Application.Info.DirectoryPath
            ' The application directory normally comes back without a trailing backslash; a drive
            ' root such as C:\ already ends with one, so one is appended only when missing and
            ' callers can concatenate a file name directly.
            If Strings.Right(strCurrentDir, 1) = "\" Then
                'root directory
            Else
                strCurrentDir = strCurrentDir & "\"
            End If
            Return strCurrentDir

        End Get
    End Property

    Private strFilename_ As String
    Public Property strFilename() As String
        Get
            Return strFilename_
        End Get
        Set(ByVal Value As String)
            strFilename_ = Value
        End Set
    End Property

    Public Sub New(ByVal Filename As String)
        ' All INI files live in a SolroTo folder under the user's temp path, which is created on
        ' first use; Filename is treated as a name relative to that folder.
        If (Not System.IO.Directory.Exists(IO.Path.GetTempPath & "SolroTo\")) Then
            System.IO.Directory.CreateDirectory(IO.Path.GetTempPath & "SolroTo")
        End If
        strFilename = IO.Path.GetTempPath & "SolroTo\" & Filename
    End Sub
    ''' <summary>
    ''' As the default property, this ignores its argument and reads or replaces the same full path
    ''' held by strFilename.
    ''' </summary>
    Default Property FileName(ByVal strFilename As String) As String
        Get
            Return Me.strFilename
        End Get
        Set(ByVal Value As String)
            Me.strFilename = Value
        End Set
    End Property

    Public Function GetStr(ByVal Section As String, ByVal Key As String, ByVal [Default] As String) As String

        Dim intNumBytes As Integer
        Dim sBuffer As New StringBuilder(1024)
        Dim strResult As String = ""

        ' The Win32 call copies the value, or the default when the key is missing, into the
        ' 1024-character buffer, truncating longer values, and returns the number of characters
        ' copied without the terminating null.
        intNumBytes = GetPrivateProfileString(Section, Key, [Default], sBuffer, sBuffer.Capacity, strFilename)

        ' A zero count means an empty value, or a missing key with an empty default, so the result
        ' stays "".
        If intNumBytes > 0 Then
            strResult = Strings.Left(sBuffer.ToString, intNumBytes)
        End If

        Return strResult

    End Function

    Public Function GetNumber(ByVal Section As String, ByVal Key As String, ByVal [Default] As Integer) As Integer
        ' The INI value is read as an integer; when the key is absent, Default comes back
        ' unchanged.
        Return GetPrivateProfileInt(Section, Key, [Default], strFilename)
    End Function

    Public Sub WriteStr(ByVal Section As String, ByVal Key As String, ByVal Value As String)

        WritePrivateProfileString(Section, Key, Value, strFilename)
        ' Each write is followed by a flush so the change reaches the file before the next read.
        Flush()

    End Sub

    Public Sub WriteNumber(ByVal Section As String, ByVal Key As String, ByVal Value As Integer)
        ' The number is stored as decimal text, e.g. 42 becomes "42", which GetNumber can read
        ' back.
        WriteStr(Section, Key, CStr(Value))
        Flush()
    End Sub

    Private Sub Flush()
        'Stores all the cached changes to our INI file
        FlushPrivateProfileString(0, 0, 0, strFilename)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Instances hold only the path string, so disposal just records that it happened.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
