' Stand-in for Microsoft Outlook, a host program that does not run here. CreateObject("Outlook.Application")
' finds this class by its ProgId when Outlook.dll lies beside the program. It holds only what Form1 calls:
' GetNamespace("MAPI"), its Folders and each folder's StoreID.
' The stores are read from the text file that OUTLOOK_STORES names (default: stores.txt beside this DLL),
' one store a line: a .pst file's path, or the display name of a store without a file, such as a mailbox.

<System.Runtime.InteropServices.ProgId("Outlook.Application")>
Public Class Application

    Public Function GetNamespace(ByVal type As String) As [NameSpace]
        Return New [NameSpace]()
    End Function

End Class

Public Class [NameSpace]

    Public ReadOnly Property Folders As List(Of Folder)
        Get
            Dim file = Environment.GetEnvironmentVariable("OUTLOOK_STORES")
            If String.IsNullOrEmpty(file) Then
                file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType([NameSpace]).Assembly.Location), "stores.txt")
            End If
            Dim result As New List(Of Folder)
            For Each line In IO.File.ReadAllLines(file)
                If line.Trim() <> "" Then result.Add(New Folder(line.Trim()))
            Next
            Return result
        End Get
    End Property

End Class

Public Class Folder

    ' A short header (flags and a provider id), then the store's path or name as 16-bit little-endian
    ' characters, all as hex digits, two per byte.
    Private Const Header As String = "00000000" & "1B2C3D4E5F60718293A4B5C6D7E8F901"

    Public ReadOnly Property StoreID As String

    Public Sub New(ByVal store As String)
        Dim hex As New Text.StringBuilder(Header)
        For Each b In Text.Encoding.Unicode.GetBytes(store)
            hex.Append(b.ToString("X2"))
        Next
        StoreID = hex.ToString()
    End Sub

End Class
