Imports Leadtools
Imports Leadtools.Multimedia.Common

''' <summary>
''' Holds one shared, publicly writable key string per multimedia module. Code that assigns these
''' fields before UnlockSupport.Unlock runs changes which keys are applied.
''' </summary>
Public Class LtmmSerialNumber

   ''' <summary>
   ''' Builds a new array from the current field values on each call, in a fixed order of 18
   ''' entries. Later changes to a field are therefore seen on the next call.
   ''' </summary>
   Public Shared Function GetBaseKeys() As String()
     Return New String() {
       LTMM_SERIAL_NUMBER,
       DVD_SERIAL_NUMBER,
       STREAMING_SERIAL_NUMBER,
       MPEG2_TRANSPORT_DEMUX_SERIAL_NUMBER,
       MPEG2_TRANSPORT_MUX_SERIAL_NUMBER,
       UDP_SINK_SERIAL_NUMBER,
       FLV_DEMUX_SERIAL_NUMBER,
       FLV_MUX_SERIAL_NUMBER,
       THEORA_DECODER_SERIAL_NUMBER,
       THEORA_ENCODER_SERIAL_NUMBER,
       DICOM_WRITER_SERIAL_NUMBER,
       DICOM_READER_SERIAL_NUMBER,
       MCMP_CODEC_SERIAL_NUMBER,
       MCMW_CODEC_SERIAL_NUMBER,
       MJ2K_CODEC_SERIAL_NUMBER,
       H263_CODEC_SERIAL_NUMBER,
       H264_DECODER_SERIAL_NUMBER,
       H264_ENCODER_SERIAL_NUMBER
       }
   End Function


   Public Shared LTMM_SERIAL_NUMBER As String = "YOUR_LTMM_SERIAL_NUMBER"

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
   Public Shared H264_DECODER_SERIAL_NUMBER As String = "YOUR_H264_DECODER_SERIAL_NUMBER"
   Public Shared H264_ENCODER_SERIAL_NUMBER As String = "YOUR_H264_ENCODER_SERIAL_NUMBER"

End Class

 Public Class UnlockSupport
   'Call this function with a application ID, it will unlock the base products
   Public Sub Unlock(ByVal pszAppID As String, ByVal ppszExtraKeys() As String)
     ' Use a default AppID if needed 
     If [String].IsNullOrEmpty(pszAppID) Then
       pszAppID = SZ_DEFAULTAPPID
     End If

     ' The base keys are applied before the caller's extra keys, and both passes use the same
     ' resolved AppID.
     Unlock2(pszAppID, LtmmSerialNumber.GetBaseKeys())

     ' there is also nothing wrong with unlocking additional keys if needed
     Unlock2(pszAppID, ppszExtraKeys)
   End Sub
   ''' <summary>
   ''' Tries each key in array order with the given AppID. Any exception from the library is
   ''' swallowed by the empty Catch, so one rejected key does not stop the rest, and the caller is
   ''' not told which keys took effect.
   ''' </summary>
   Public Sub Unlock2(ByVal pszAppID As String, ByVal ppszKeys() As String)
     For i As Integer = 0 To ppszKeys.Length - 1
       Dim key As String = ppszKeys(i)

       ' Only zero-length keys are skipped; a key made only of spaces is still passed to the
       ' library.
       If key.Length > 0 Then
         Try
           ' The lock type is the raw integer 2 cast to LockType. Lock passes the same value, so
           ' both must change together.
           MultimediaSupport.UnlockModule(key, CType(2, LockType), pszAppID)
         Catch e As Exception
         End Try
       End If
     Next i
   End Sub

   'Call this function to lock the base products
   Public Sub Lock(ByVal pszAppID As String)
     If [String].IsNullOrEmpty(pszAppID) Then
       pszAppID = SZ_DEFAULTAPPID
     End If

     Try
       ' Locks with the same lock type value that Unlock2 uses, and any exception from the library
       ' is discarded.
       MultimediaSupport.LockModules(CType(2, LockType), pszAppID)
     Catch e As Exception
     End Try
   End Sub

   ''' <summary>
   ''' Both Unlock and Lock fall back to this ID when given Nothing or "", so a caller that passes
   ''' no ID locks and unlocks under the same name.
   ''' </summary>
   Private Const SZ_DEFAULTAPPID As String = "LEADTOOLS Multimedia Application"
 End Class
