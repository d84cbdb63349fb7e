''' <summary>
''' Runs FTPUploadFile from the button and directly, comparing each local file byte for byte with
''' the copy read back from the Remote folder.
''' </summary>
Public Class FTPUploadTests
    Friend Const Remote = "/srv/lorvetor/ftp/FTP/TroubleShooting/"

    <Fact>
    Sub FTPButtonSendsTheFileNamedInTheWindow()
        ' The test expects this to arrive as trace.log, without the leading underscore of the
        ' local name.
        Dim ffn = WriteFile("_trace.log")
        Dim f = ShownMain()
        f.txtFile.Text = ffn
        Using CloseBoxes()
            f.btnFTP.PerformClick()
        End Using
        Assert.Equal(System.IO.File.ReadAllBytes(ffn), System.IO.File.ReadAllBytes(Remote & "trace.log"))
    End Sub
End Class

Public Class FTPUploadRuleTests
    Const Remote = FTPUploadTests.Remote

    <Fact>
    Sub RemoteNameJoinsPrefixAndSuffixOrConvertsThePath()
        Dim ffn = WriteFile("a:b.log")
        Dim longFfn = "\tmp\ts\" & New String("d"c, 200) & "\long.log"
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(longFfn))
        System.IO.File.Copy(ffn, longFfn, True)
        Using CloseBoxes()
            Assert.True(FTPUploadFile(ffn, "pre", "suf"))
            ' Path conversion turns each backslash and colon into an underscore: \tmp\ts\a:b.log
            ' becomes _tmp_ts_a_b.log, yet the longer path still lands as long.log.
            Assert.True(FTPUploadFile(ffn, , , True))
            Assert.True(FTPUploadFile(longFfn, , , True))
        End Using
        Dim sent = System.IO.File.ReadAllBytes(ffn)
        For Each name In {"prea:b.logsuf", "_tmp_ts_a_b.log", "long.log"}
            Assert.Equal(sent, System.IO.File.ReadAllBytes(Remote & name))
        Next
    End Sub

    <Fact>
    Sub FailuresReturnFalseWithAReason()
        Dim reason = ""
        Using CloseBoxes()
            Assert.False(FTPUploadFile("\tmp\ts\missing.log", , , , reason))
            Assert.StartsWith("File not found for FTP Upload", reason)
            ' A prefix naming a folder the server lacks also fails, and reason now holds this
            ' second message.
            Assert.False(FTPUploadFile(WriteFile("b.log"), "nofolder/", , , reason))
        End Using
        Assert.Contains("Please use another method", reason)
    End Sub
End Class
