Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports EvleLin.ws

Namespace EvleLin.Tests

    Public Class WsProxyTests

        Private Shared Function SampleOrder() As Order
            ' The parameters are the ones the standard-mesh row writes as JSON (Add_newOrder_DGV).
            Dim parms = JsonConvert.DeserializeObject(Of OrderRowsItems())(
                "[{""RowID"":1,""SID"":116,""num"":1,""ParamCount"":1.0,""ParamName"":""A01"",""PRM"":20.0,""T"":19,""L"":185,""xColor"":""BLUE"",""bold"":0,""ORDR"":1001,""IsToShow"":1}," &
                "{""RowID"":1,""SID"":116,""num"":2,""ParamCount"":1.0,""ParamName"":""B01"",""PRM"":250.5,""T"":50,""L"":8,""xColor"":""BLACK"",""bold"":0,""ORDR"":1003,""IsToShow"":1}]")
            Dim row As New OrderRows With {.RowID = 1, .SID = 116, .koter = 12, .qtw = 3, .lnth = 2.5, .lnthall = 7.5,
                .meshkal = 2.22, .meshkalall = 6.66, .Sogbarzel = 2, .RagelRatich = 1, .ZehuiBarzel = "ברזל רשת סטנדרט", .IMG = "", .PARMS = parms}
            Return New Order With {.RowID = 0, .UserID = "17", .EmployeeID = 3, .CustID = 1234, .CustName = "לקוח א", .Atar = "אתר",
                .OrderMEshloah = "03/5/2026", .Phat = 2.5, .SumAll = 1234.56, .CountOrderRowItems = 1, .Rows = {row}}
        End Function

        Private Shared Sub AssertSameOrder(a As Order, b As Order)
            Assert.Equal(a.UserID, b.UserID)
            Assert.Equal(a.CustID, b.CustID)
            Assert.Equal(a.CustName, b.CustName)
            Assert.Equal(a.OrderMEshloah, b.OrderMEshloah)
            Assert.Equal(a.SumAll, b.SumAll)
            Assert.Equal(1, b.Rows.Length)
            Assert.Equal(a.Rows(0).ZehuiBarzel, b.Rows(0).ZehuiBarzel)
            Assert.Equal(a.Rows(0).meshkalall, b.Rows(0).meshkalall)
            Assert.Equal(2, b.Rows(0).PARMS.Length)
            Assert.Equal("B01", b.Rows(0).PARMS(1).ParamName)
            Assert.Equal(250.5, b.Rows(0).PARMS(1).PRM)
            Assert.Equal(1003, b.Rows(0).PARMS(1).ORDR)
        End Sub

        <Fact>
        Public Sub OrderRoundTripsThroughTheSoapXmlOfItsNamespace()
            Dim ns = GetType(Order).GetCustomAttributes(GetType(XmlTypeAttribute), False).Cast(Of XmlTypeAttribute).Single().Namespace
            Assert.Equal("http://miledex.galvolin.co.il/", ns)
            Dim ser As New XmlSerializer(GetType(Order), ns)
            Dim sw As New StringWriter()
            ser.Serialize(sw, SampleOrder())

            Assert.Contains("<ParamName>B01</ParamName>", sw.ToString())
            AssertSameOrder(SampleOrder(), CType(ser.Deserialize(New StringReader(sw.ToString())), Order))
        End Sub

        <Fact>
        Public Sub OrderRoundTripsThroughTheBase64JsonTheOrderSaveSends()
            ' As the order form builds base64data for W_TBL_users_Orders_InsertOrder (Add_newOrder_DGV)
            Dim orderJson = JsonConvert.SerializeObject(SampleOrder())
            Dim base64 = Convert.ToBase64String(Encoding.UTF8.GetBytes(orderJson))
            ' and as a .Brz order file is read back (StartUP).
            Dim x As Order = JsonConvert.DeserializeObject(Of Order)(Encoding.UTF8.GetString(Convert.FromBase64String(base64)))

            Assert.Contains("""PARMS"":[{""RowID"":1,""SID"":116,""num"":1,""ParamCount"":1.0,""ParamName"":""A01""", orderJson)
            AssertSameOrder(SampleOrder(), x)
        End Sub

    End Class

End Namespace
