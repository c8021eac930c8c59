' Stand-in for the SKGL licence-key library, which NuGet does not serve. It holds only the members
' that Form1 calls. A key reads "yyyyMMdd-days-signature": the day it was made, how many days it
' runs, and an HMAC-SHA256 of those two parts under secretPhase.
Namespace SKGL

    ''' <summary>Makes keys signed with secretPhase.</summary>
    Public Class Generate
        Public Property secretPhase As String

        ''' <summary>A key made today that runs for the given number of days.</summary>
        Public Function doKey(ByVal days As Integer) As String
            Dim body As String = Date.Today.ToString("yyyyMMdd") & "-" & days
            Return body & "-" & Sign(secretPhase, body)
        End Function

        Friend Shared Function Sign(ByVal phrase As String, ByVal body As String) As String
            Using hmac As New System.Security.Cryptography.HMACSHA256(System.Text.Encoding.UTF8.GetBytes(If(phrase, "")))
                Dim hash As Byte() = hmac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(body))
                Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
            End Using
        End Function
    End Class

    ''' <summary>Checks a key against secretPhase.</summary>
    Public Class Validate
        Public Property secretPhase As String
        Public Property Key As String

        ''' <summary>True when the key parses and its signature matches secretPhase.</summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                Dim made As Date, days As Integer
                Return Parse(made, days) AndAlso _
                    Key.Substring(Key.LastIndexOf("-"c) + 1) = Generate.Sign(secretPhase, Key.Substring(0, Key.LastIndexOf("-"c)))
            End Get
        End Property

        ''' <summary>True once the key's days, counted from the day it was made, have passed, or when it does not parse.</summary>
        Public ReadOnly Property IsExpired As Boolean
            Get
                Dim made As Date, days As Integer
                Return Not Parse(made, days) OrElse Date.Today >= made.AddDays(days)
            End Get
        End Property

        Private Function Parse(ByRef made As Date, ByRef days As Integer) As Boolean
            Dim parts As String() = If(Key, "").Split("-"c)
            Return parts.Length = 3 AndAlso _
                Date.TryParseExact(parts(0), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, made) AndAlso _
                Integer.TryParse(parts(1), days)
        End Function
    End Class
End Namespace
