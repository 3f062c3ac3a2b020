' Stand-in for ThoughtWorks.QRCode's QRCodeEncoder (not served by the package registry), with only the
' members VelbeFen's GenerarQR calls. QRCoder does the encoding and the drawing.
Imports QRCoder

Namespace ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder

        Public Enum ENCODE_MODE
            [BYTE]
        End Enum

        Public Enum ERROR_CORRECTION
            H
        End Enum

        Public Property QRCodeEncodeMode As ENCODE_MODE
        ''' <summary>Pixels per module.</summary>
        Public Property QRCodeScale As Integer
        Public Property QRCodeErrorCorrect As ERROR_CORRECTION
        ''' <summary>0 lets the encoder pick the smallest symbol that fits.</summary>
        Public Property QRCodeVersion As Integer

        ''' <summary>The QR code of the text's bytes in that encoding, at error correction H.</summary>
        Public Function Encode(content As String, encoding As Text.Encoding) As Bitmap
            Using generator As New QRCodeGenerator()
                Dim data = generator.CreateQrCode(encoding.GetBytes(content), QRCodeGenerator.ECCLevel.H)
                Return New QRCoder.QRCode(data).GetGraphic(QRCodeScale)
            End Using
        End Function
    End Class
End Namespace
