Public Module publicFunctions
    ''' <summary>
    ''' Builds the ffmpeg command line: the words ffmpegPath, inputResource, outputResource and
    ''' fileExtension in the template are replaced by the given values.
    ''' </summary>
    Public Function ffmpegOptionParser(ByVal optionTemplate As String, ByVal ffmpegPath As String, ByVal inputResource As String, ByVal outputResource As String, ByVal fileExtension As String) As String
        Return optionTemplate.Replace("ffmpegPath", ffmpegPath).Replace("inputResource", inputResource).Replace("outputResource", outputResource).Replace("fileExtension", fileExtension)
    End Function
End Module
