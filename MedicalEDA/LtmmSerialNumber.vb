''' <summary>
''' Holds one run-time unlock key per multimedia module as public shared strings, and packs them in
''' declaration order into the array that UnlockSupport.Unlock applies before any extra keys. The
''' fields are writable, so GetBaseKeys returns whatever values they hold at the moment it runs.
''' </summary>
Public Class LtmmSerialNumber
    Public Shared LTMM_SERIAL_NUMBER As String = "YOUR-LTMM-SERIAL-NUMBER"

    Public Shared DVD_SERIAL_NUMBER As String = "MySerial"
    Public Shared STREAMING_SERIAL_NUMBER As String = "MySerial"
    Public Shared MPEG2_TRANSPORT_DEMUX_SERIAL_NUMBER As String = "MySerial"
    Public Shared MPEG2_TRANSPORT_MUX_SERIAL_NUMBER As String = "MySerial"
    Public Shared UDP_SINK_SERIAL_NUMBER As String = "MySerial"
    Public Shared FLV_DEMUX_SERIAL_NUMBER As String = "MySerial"
    Public Shared FLV_MUX_SERIAL_NUMBER As String = "MySerial"
    Public Shared THEORA_DECODER_SERIAL_NUMBER As String = "MySerial"
    Public Shared THEORA_ENCODER_SERIAL_NUMBER As String = "MySerial"
    Public Shared DICOM_WRITER_SERIAL_NUMBER As String = "MySerial"
    Public Shared DICOM_READER_SERIAL_NUMBER As String = "MySerial"
    Public Shared MCMP_CODEC_SERIAL_NUMBER As String = "MySerial"
    Public Shared MCMW_CODEC_SERIAL_NUMBER As String = "MySerial"
    Public Shared MJ2K_CODEC_SERIAL_NUMBER As String = "MySerial"
    Public Shared H263_CODEC_SERIAL_NUMBER As String = "MySerial"
    Public Shared H264_DECODER_SERIAL_NUMBER As String = "YOUR-H264-DECODER-KEY"
    Public Shared H264_ENCODER_SERIAL_NUMBER As String = "YOUR-H264-ENCODER-KEY"


    Public Shared Function GetBaseKeys() As String()
        ' New String(17) sets upper bound 17, which gives 18 slots for the 18 listed fields. The
        ' bound and the initializer count must agree, so adding a key means raising both. A new
        ' array is built on each call.
        Dim keys As String() = New String(17) {LTMM_SERIAL_NUMBER, DVD_SERIAL_NUMBER, STREAMING_SERIAL_NUMBER, MPEG2_TRANSPORT_DEMUX_SERIAL_NUMBER, MPEG2_TRANSPORT_MUX_SERIAL_NUMBER, UDP_SINK_SERIAL_NUMBER, FLV_DEMUX_SERIAL_NUMBER, FLV_MUX_SERIAL_NUMBER, THEORA_DECODER_SERIAL_NUMBER, THEORA_ENCODER_SERIAL_NUMBER, DICOM_WRITER_SERIAL_NUMBER, DICOM_READER_SERIAL_NUMBER, MCMP_CODEC_SERIAL_NUMBER, MCMW_CODEC_SERIAL_NUMBER, MJ2K_CODEC_SERIAL_NUMBER, H263_CODEC_SERIAL_NUMBER, H264_DECODER_SERIAL_NUMBER, H264_ENCODER_SERIAL_NUMBER}
        Return keys
    End Function
End Class
