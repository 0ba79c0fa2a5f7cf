Option Strict Off
Option Explicit On
' Stand-in for the outside barcode library DotNetBarcode, which can't be had here. Only what
' frmBreakFastEdit uses: New DotNetBarcode(Types.QRCode), SaveFileType = SaveFileTypes.Bmp and
' QRSave(text, file, size). The QR code itself is made by the NuGet package QRCoder, so the saved
' image is a real QR code of the text.

Imports System.Drawing.Imaging
Imports QRCoder

Public Class DotNetBarcode

    Public Enum Types
        QRCode
    End Enum

    Public Enum SaveFileTypes
        Bmp
    End Enum

    Private m_Type As Types
    Private m_SaveFileType As SaveFileTypes = SaveFileTypes.Bmp

    Public Sub New(ByVal p_Type As Types)
        m_Type = p_Type
    End Sub

    Public Property SaveFileType() As SaveFileTypes
        Get
            Return m_SaveFileType
        End Get
        Set(ByVal value As SaveFileTypes)
            m_SaveFileType = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the QR code of p_strText to p_strFileName as a bitmap, each module p_intSize pixels.
    ''' </summary>
    Public Sub QRSave(ByVal p_strText As String, ByVal p_strFileName As String, ByVal p_intSize As Integer)
        If p_intSize < 1 Then p_intSize = 1
        Using l_Generator As New QRCodeGenerator()
            Using l_Data As QRCodeData = l_Generator.CreateQrCode(p_strText, QRCodeGenerator.ECCLevel.M)
                Using l_Code As New QRCode(l_Data)
                    Using l_Bitmap As System.Drawing.Bitmap = l_Code.GetGraphic(p_intSize)
                        l_Bitmap.Save(p_strFileName, ImageFormat.Bmp)
                    End Using
                End Using
            End Using
        End Using
    End Sub

End Class
