/*
 * Checks how the SYRALIA request types come out as JSON. Dates are formatted as text, numbers
 * become strings, and enum and boolean arguments become the carrier codes asserted below. Each
 * test serializes a request with Json.NET and looks for exact key/value fragments.
 */
using System;
using Newtonsoft.Json;
using SYRALIA.Request;
using Xunit;

public class RequestTests
{
    static string Json(object request) => JsonConvert.SerializeObject(request);

    [Fact]
    public void ColdShipmentCarriesCallerFieldsAndCodes()
    {
        var json = Json(new 常低溫出貨(new DateTime(2026, 3, 4), "寄件人", "C001", "301111111114", "收件人", "100", "台北市", "0912", "2",
            ETA: RequestBase.EnumETA.下午14到19, ETP: new DateTime(2026, 3, 6), Temperature: RequestBase.EnumTemperature.低溫冷凍));
        // A DateTime ship date is written as yyyyMMdd, so 4 March 2026 becomes "20260304".
        Assert.Contains("\"ShipDate\":\"20260304\"", json);
        Assert.Contains("\"BLN\":\"301111111114\"", json);
        // Enum arguments come out as code strings: 下午14到19 gives "2", and 低溫冷凍 gives "3" below.
        Assert.Contains("\"ETA\":\"2\"", json);
        Assert.Contains("\"ETP\":\"20260306\"", json);
        Assert.Contains("\"Temperature\":\"3\"", json);
        Assert.Contains("\"ConsigneeAdd\":\"台北市\"", json);
    }

    [Fact]
    public void CrossBorderShipmentPadsCodesAndMapsFlags()
    {
        var r = new 跨境與平台型客戶出貨(new DateTime(2026, 1, 2), "C001", "收件人", "100", "地址", "0912", "B1", "寄件人", "200", "寄址", "02",
            RequestBase.EnumTemperature.常溫, AC: 500, SpecialService: false, Holidayld: true, CityType: RequestBase.EnumCityType.同縣市,
            Specification: RequestBase.EnumSpecification._90CM, DailyDelyld: false, PaymentType: RequestBase.EnumPaymentType.到付);
        var json = Json(r);
        // The int 500 is written as the string "500".
        Assert.Contains("\"AC\":\"500\"", json);
        // 同縣市 is written as "00" and _90CM as "0002", so these codes are zero-padded.
        Assert.Contains("\"CityType\":\"00\"", json);
        Assert.Contains("\"Specification\":\"0002\"", json);
        // false for DailyDelyld gives "N", true for Holidayld gives "6", and 到付 gives "0".
        Assert.Contains("\"DailyDelyld\":\"N\"", json);
        Assert.Contains("\"Holidayld\":\"6\"", json);
        Assert.Contains("\"PaymentType\":\"0\"", json);
        // false for SpecialService leaves the property null, while the unset Weight defaults to an
        // empty string.
        Assert.Null(r.SpecialService);
        Assert.Equal("", r.Weight);
    }

    [Fact]
    public void CrossBorderAmendmentKeepsShipDateAsGiven()
    {
        var json = Json(new 修改跨境與平台型客戶("20260105", "C001", "收件人", "100", "地址", "0912", "B1", "寄件人", "200", "寄址", "02",
            RequestBase.EnumTemperature.低溫冷藏, Weight: 3, PickupTime: RequestBase.EnumPickTime.晚上));
        // This type takes the ship date as a string and passes it through unchanged.
        Assert.Contains("\"ShipDate\":\"20260105\"", json);
        Assert.Contains("\"Weight\":\"3\"", json);
        Assert.Contains("\"PickupTime\":\"3\"", json);
        Assert.Contains("\"Temperature\":\"2\"", json);
    }

    [Fact]
    public void PickupCarriesPieceAndPhones()
    {
        var json = Json(new 常溫取件("B9", "C001", "收件人", "0911", "地址", "100", "寄件人", "0922", "200", "寄址", 4, PickupNo: "P7", Volume: 60));
        Assert.Contains("\"Piece\":\"4\"", json);
        Assert.Contains("\"PickupNo\":\"P7\"", json);
        Assert.Contains("\"ShipperTel1\":\"0922\"", json);
        Assert.Contains("\"Volume\":\"60\"", json);
    }

    [Fact]
    public void StatusQueriesCarryTheConsignmentNumber()
    {
        // A status query serializes to nothing but its BLN.
        Assert.Equal("{\"BLN\":\"301111111114\"}", Json(new 常溫貨況("301111111114")));
        Assert.Equal("{\"BLN\":\"301111111115\"}", Json(new 低溫貨況("301111111115")));
    }
}
