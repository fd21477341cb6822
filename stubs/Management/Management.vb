' Stand-in for System.Management (WMI), which Mono does not implement. It holds only the members
' that Form3 calls and evaluates their query for real: the class after FROM and an optional
' "WHERE property LIKE 'pattern'", against the attached devices of Win32_PnPEntity, listed one
' device name a line in pnp-devices.txt in the working directory (no file, no devices).
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(name As String)
            ' Each object carries only the Name property, read from the file line; the real
            ' Win32_PnPEntity also carries properties such as DeviceID, Status and Caption, which
            ' here throw ManagementException.
            properties("Name") = name
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If Not properties.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private Const DevicesFile As String = "pnp-devices.txt"
        Private ReadOnly scope As String
        Private ReadOnly query As String

        Public Sub New(scope As String, queryString As String)
            Me.scope = scope
            Me.query = queryString
        End Sub

        Public Function [Get]() As ManagementObject()
            ' Any namespace other than root\cimv2 throws here, whereas real WMI also serves
            ' others, such as root\wmi.
            If Not String.Equals(scope, "root\cimv2", StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("Invalid namespace")
            End If
            Dim parsed = Regex.Match(query, "^\s*SELECT\s+\*\s+FROM\s+(\w+)(\s+WHERE\s+(\w+)\s+LIKE\s+'([^']*)')?\s*$", RegexOptions.IgnoreCase)
            If Not parsed.Success Then Throw New ManagementException("Invalid query")
            ' Only Win32_PnPEntity is accepted, whereas real WMI answers queries on any class its
            ' namespace holds.
            If Not String.Equals(parsed.Groups(1).Value, "Win32_PnPEntity", StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("Invalid class")
            End If

            Dim devices As New List(Of ManagementObject)
            If File.Exists(DevicesFile) Then
                For Each name In File.ReadAllLines(DevicesFile)
                    If name.Trim() <> "" Then devices.Add(New ManagementObject(name.Trim()))
                Next
            End If
            If Not parsed.Groups(2).Success Then Return devices.ToArray()

            Dim pattern = LikePattern(parsed.Groups(4).Value)
            Return devices.FindAll(Function(device) pattern.IsMatch(device(parsed.Groups(3).Value).ToString())).ToArray()
        End Function

        ' WQL LIKE: % any run of characters, _ one character, [...] a set or range ([^...] none of
        ' them), case ignored.
        Private Shared Function LikePattern(wql As String) As Regex
            Dim result As New StringBuilder("^")
            Dim i = 0
            While i < wql.Length
                Dim c = wql(i)
                If c = "%"c Then
                    result.Append(".*")
                ElseIf c = "_"c Then
                    result.Append(".")
                ElseIf c = "["c Then
                    Dim closing = wql.IndexOf("]"c, i + 1)
                    If closing < 0 Then Throw New ManagementException("Invalid query")
                    Dim members = wql.Substring(i + 1, closing - i - 1)
                    Dim negated = members.StartsWith("^")
                    If negated Then members = members.Substring(1)
                    result.Append(If(negated, "[^", "[")).Append(Regex.Escape(members)).Append("]")
                    i = closing
                Else
                    result.Append(Regex.Escape(c))
                End If
                i += 1
            End While
            Return New Regex(result.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        End Function
    End Class

End Namespace
