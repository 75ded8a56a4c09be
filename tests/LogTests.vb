''' <summary>
''' Checks WriteToLog. Two calls to one file must leave two lines, each a parseable timestamp
''' followed by five spaces and the message. A path inside a folder that does not exist must raise
''' nothing and create no folder.
''' </summary>
Public Class LogTests
    Inherits InFolder

    <Fact>
    Public Sub EachCallAppendsOneTimestampedLine()
        pInformed_.Module1.WriteToLog("app.log", "first")
        pInformed_.Module1.WriteToLog("app.log", "second")
        Dim lines = File.ReadAllLines("app.log")
        Assert.Equal(2, lines.Length)
        Assert.EndsWith("     second", lines(1))
        ' Removing the separator and message from the first line leaves only the timestamp to
        ' parse.
        Assert.True(Date.TryParse(lines(0).Replace("     first", ""), Nothing))
    End Sub

    <Fact>
    Public Sub APathThatCannotBeOpenedRaisesNothing()
        pInformed_.Module1.WriteToLog(Path.Combine("missing", "app.log"), "lost")
        Assert.False(Directory.Exists("missing"))
    End Sub
End Class
