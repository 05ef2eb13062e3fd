' Conversion helpers between stored strings and display strings, image lookup by InvNr, and a
' six-digit parser. Each helper catches conversion errors and returns a fallback (0, DBNull.Value,
' an empty string, the input, or Nothing) instead of throwing. ImageFromInventarNr builds on
' ImagePathFromInventarNr, which probes a configured directory for the InvNr with a fixed
' extension order.
Imports System.IO
Imports ISH

Module M_Shared
    Public Function NumberFromDB(Number As String, NFormat As String) As String
        If Number.Trim <> String.Empty Then
            Try
                ' Val reads only the leading numeric part with a dot as decimal, so "12abc"
                ' formats as 12.
                NumberFromDB = Format$(Val(Number), NFormat)
            Catch ex As Exception
                NumberFromDB = 0
            End Try
        Else
            ' The numeric 0 is converted to the returned string "0".
            NumberFromDB = 0
        End If
    End Function


    ''' <summary>
    ''' With no declared return type this returns Object: a Double from the culture-aware CDbl, or
    ''' DBNull.Value for empty or unparseable input.
    ''' </summary>
    Public Function NumberToDB(number As String)
        Try
            If number <> String.Empty Then
                NumberToDB = CDbl(number)
            Else
                NumberToDB = DBNull.Value
            End If
        Catch ex As Exception
            NumberToDB = DBNull.Value
        End Try
    End Function


    Public Function DateFromDB(ndate As String, NFormat As String) As String
        ' Newlines are removed first because they would shift the fixed insert positions below.
        ndate = ndate.Replace(vbNewLine, "")
        If ndate <> String.Empty Then
            Try
                ' The input is read as four year digits then two each of month, day, hour and
                ' minute, with separators inserted at 4, 7, 10 and 13; inputs under ten characters
                ' make Insert throw and give an empty string.
                Dim DateValue As DateTime = CDate(ndate.Insert(4, ".").Insert(7, ".").Insert(10, " ").Insert(13, ":"))
                DateFromDB = DateValue.ToString(NFormat)
            Catch ex As Exception
                DateFromDB = ""
            End Try
        Else
            DateFromDB = ""
        End If
    End Function
    Public Function DateToDB(ndate As String, nformat As String) As String
        Try
            If ndate = String.Empty Then
                DateToDB = String.Empty
            Else
                DateToDB = Format(CDate(ndate), nformat)
            End If
        Catch ex As Exception
            ' Unparseable input is returned unchanged.
            DateToDB = ndate
        End Try
    End Function
    Public Function CurrencyFromDB(Number As Object, NumFormat As System.Globalization.NumberFormatInfo) As String
        Try
            If IsDBNull(Number) Then
                Return 0
            End If
            Dim dvalue As Double = CType(Number, Double)

            Dim formatinfo As System.Globalization.NumberFormatInfo
            ' Clone keeps the caller's NumberFormatInfo unchanged when the symbol and separator
            ' are overwritten.
            formatinfo = NumFormat.Clone()
            formatinfo.CurrencySymbol = ""
            If formatinfo.NumberDecimalSeparator = formatinfo.CurrencyGroupSeparator Then
                formatinfo.CurrencyDecimalSeparator = ","
                ' Example: with group separator "." and value 1234.5, "c" with two decimals gives
                ' "1.234,50", removing dots gives "1234,50", and swapping the comma gives
                ' "1234.50".
                Return dvalue.ToString("c", formatinfo).Replace(".", "").Replace(",", ".")
            Else
                Return dvalue.ToString("c", formatinfo)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function


    Public Function ImageFromInventarNr(InvNr As String) As Image
        Try
            Dim FN As String = ImagePathFromInventarNr(InvNr)
            If FN <> String.Empty Then
                Using fs = New System.IO.FileStream(FN, FileMode.Open, FileAccess.Read), img = Bitmap.FromStream(fs)
                    ' The bitmap is copied because an image from a stream needs that stream open,
                    ' and Using closes it here.
                    Return New Bitmap(img)
                End Using
            End If
        Catch ex As Exception

        End Try
        Return Nothing

    End Function

    Public Function ImagePathFromInventarNr(InvNr As String) As String
        Try

            ' With the default empty path Directory.Exists fails and Nothing is returned.
            Dim ImagePath As String = PropertyService.Get("RKVView.Buechermanagement.ImagePath", "")
            If Directory.Exists(ImagePath) Then
                Dim fn As String = Path.Combine(ImagePath, InvNr)
                Dim aEndungen As New List(Of String)
                aEndungen.Add(fn & ".jpg")
                aEndungen.Add(fn & ".bmp")
                aEndungen.Add(fn & ".gif")
                aEndungen.Add(fn & ".png")
                ' Extensions are tried in the order jpg, bmp, gif, png, and the first existing
                ' file wins.
                For Each fn In aEndungen
                    If File.Exists(fn) Then Return fn
                Next
            End If
        Catch ex As Exception
        End Try
        ' Nothing equals String.Empty in VB string comparison, so ImageFromInventarNr skips
        ' opening a file in this case.
        Return Nothing
    End Function

End Module

''' <summary>
''' Parse accepts exactly six digits: "123456" passes, while "12345" or "12a456" fail, and a Nothing
''' value throws in ToString and returns False.
''' </summary>
Public Class LiegIdParser
    Implements ISH.Parsers.IParser
    Private m_ErrorText As String
    ''' <summary>
    ''' No code here assigns this field, so AllowNull returns False.
    ''' </summary>
    Private m_AllowNull As Boolean
    Public Function Parse(val As Object) As Boolean Implements ISH.Parsers.IParser.Parse
        Try
            If val.ToString Like "######" Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Overloads ReadOnly Property AllowNull As Boolean Implements ISH.Parsers.IParser.AllowNull
        Get
            Return m_AllowNull
        End Get
    End Property

    Public Overloads ReadOnly Property ErrorText As String Implements ISH.Parsers.IParser.ErrorText
        Get
            Return m_ErrorText
        End Get
    End Property

    Public Sub New(ByVal ErrText As String)
        m_ErrorText = ErrText
    End Sub
End Class
