' At load, encodes a fixed support address followed by the stored PCNum as a QR code at
' error-correction level Q and shows it in QRImage.
Imports QRCoder
Public Class QRForm
    Private Sub QrCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim qrGenerate As QRCodeData
        Dim qrCode As QRCode
        qrGenerate = New QRCodeGenerator().CreateQrCode("https://support.example/login/admin/support/mdetail1.asp?id=" +
                                                        My.Settings.PCNum,
                                                        QRCodeGenerator.ECCLevel.Q)
        qrCode = New QRCode(qrGenerate)
        QRImage.Image = qrCode.GetGraphic(6)
    End Sub
End Class
