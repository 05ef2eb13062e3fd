' Stand-in for the host's small services: error log, settings, theme colours, user folders, QR
' codes (handed on to QRCoder) and input parsers. Not the host's code.
Imports ISH.XMLStructure

Namespace ISH

    Public Class LogHandler
        Public Shared Sub ShowError(Source As Type, Message As String, ex As Exception)
            Console.Error.WriteLine(Source.FullName & ": " & Message & If(ex Is Nothing, "", vbNewLine & ex.ToString))
            MessageBox.Show(Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>Host settings, kept in the table T_HOST_SETTING of the active data source.</summary>
    Public Class PropertyService
        Public Shared Property DataSource As ISHDataSource

        Public Shared Function [Get](Of T)(Key As String, DefaultValue As T) As T
            If DataSource Is Nothing Then Return DefaultValue
            Dim sql = "select value from T_HOST_SETTING where keyname='" & Key.Replace("'", "''") & "'"
            Dim value = DataSource.GetValue(sql)
            If value Is Nothing OrElse IsDBNull(value) Then Return DefaultValue
            Return CType(Convert.ChangeType(value, GetType(T)), T)
        End Function
    End Class

    Public Class Info
        Public Shared ReadOnly Property MyDocuments As String
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End Get
        End Property
    End Class

End Namespace

Namespace ISH.ISH_Theming
    Public Class Theme
        Public Property AccentColor As Color = Color.SteelBlue
        Public Property TextColor As Color = Color.Black
        Public Property InfoColor As Color = Color.LightYellow
    End Class

    Public Class Theming
        Public Shared Property CurrentTheme As New Theme
    End Class
End Namespace

Namespace ISH.QRCode
    Public Class QRCode
        Public Enum BorderSize
            None = 0
            Small = 1
        End Enum

        ''' <summary>A QR code of the text, Size pixels wide, made by the QRCoder package.</summary>
        Public Shared Function GetQRCode(Text As String, Size As Integer, Border As BorderSize) As Image
            Using generator As New QRCoder.QRCodeGenerator
                Using data = generator.CreateQrCode(Text, QRCoder.QRCodeGenerator.ECCLevel.M)
                    Dim modules = data.ModuleMatrix
                    Dim quiet = If(Border = BorderSize.None, 4, 0)
                    Dim count = modules.Count - 2 * quiet
                    Dim pixel = Math.Max(1, Size \ count)
                    Dim bmp As New Bitmap(count * pixel, count * pixel)
                    Using g = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        For y = 0 To count - 1
                            For x = 0 To count - 1
                                If modules(y + quiet)(x + quiet) Then g.FillRectangle(Brushes.Black, x * pixel, y * pixel, pixel, pixel)
                            Next
                        Next
                    End Using
                    Return bmp
                End Using
            End Using
        End Function
    End Class
End Namespace

Namespace ISH.Parsers
    Public Interface IParser
        Function Parse(val As Object) As Boolean
        ReadOnly Property AllowNull As Boolean
        ReadOnly Property ErrorText As String
    End Interface
End Namespace
