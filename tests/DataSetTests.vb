Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Has no collection attribute and touches neither the database nor any form, so it needs no
''' TestHost or service.
''' </summary>
Public Class DataSetTests

    ''' <summary>
    ''' Builds two rows, the second with a Nothing image and a MyID suffix. The table assigns them
    ''' the IDs -1 and -2.
    ''' </summary>
    Private Shared Function Filled() As _MelriVikDataSet
        Dim ds As New _MelriVikDataSet
        ds.tblSearchProviders.AddtblSearchProvidersRow("WebFind", 1, "http://www.webfind.example/search?q=", 1, True, "www.webfind.example", 6, 1, "", New Byte() {1, 2, 3}, "webfind.png")
        ds.tblSearchProviders.AddtblSearchProvidersRow("ShopMart", 8, "http://www.shopmart.example/s?k=", 2, False, "www.shopmart.example", 2, 7, "&tag=x", Nothing, "shopmart.png")
        Return ds
    End Function

    ''' <summary>
    ''' Both rows are found by their generated negative keys, and a key that is not present gives
    ''' Nothing. Reading the null image through the typed property throws StrongTypingException, so
    ''' callers must check IsProviderImageNull first.
    ''' </summary>
    Private Shared Sub AssertRows(ByVal ds As _MelriVikDataSet)
        Dim first As _MelriVikDataSet.tblSearchProvidersRow = ds.tblSearchProviders.FindByProviderID(-1)
        Assert.Equal("WebFind", first.ProviderName)
        Assert.True(first.ProviderSelected)
        Assert.Equal(New Byte() {1, 2, 3}, first.ProviderImage)
        Dim second As _MelriVikDataSet.tblSearchProvidersRow = ds.tblSearchProviders.FindByProviderID(-2)
        Assert.Equal("&tag=x", second.MyID)
        Assert.True(second.IsProviderImageNull())
        Assert.Throws(Of StrongTypingException)(Function() second.ProviderImage)
        Assert.Null(ds.tblSearchProviders.FindByProviderID(5))
    End Sub

    <Fact>
    Public Sub RowsSurviveXmlAndSerializationRoundTrips()
        Dim ds As _MelriVikDataSet = Filled()
        AssertRows(ds)

        Dim xml As New StringWriter
        ' WriteSchema writes the column types along with the data, so the byte array and the
        ' Boolean are read back typed.
        ds.WriteXml(xml, XmlWriteMode.WriteSchema)
        Dim fromXml As New _MelriVikDataSet
        fromXml.ReadXml(New StringReader(xml.ToString()))
        AssertRows(fromXml)

        Dim stream As New MemoryStream
        Dim formatter As New BinaryFormatter
        formatter.Serialize(stream, ds)
        ' The stream is rewound to its start before it is deserialized.
        stream.Position = 0
        Dim copy As _MelriVikDataSet = CType(formatter.Deserialize(stream), _MelriVikDataSet)
        AssertRows(copy)
        Assert.Equal(2, copy.tblSearchProviders.Count)
    End Sub
End Class
