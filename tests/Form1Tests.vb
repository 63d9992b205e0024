Imports Xunit

Public Class Form1Tests

    <Fact>
    Public Sub StripTagsRemovesEachTagOnItsOwn()
        Assert.Equal("hi there", New Form1().StripTags("<b>hi</b> there"))
    End Sub
End Class
