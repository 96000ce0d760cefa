using System;
using RenveDex;
using Xunit;

// The gateway as the panel and MelmeNia use it: tickers from TickerList.txt (the SQL look-up is a
// placeholder), rows in the SQL Server stand-in, config.xml with useDB True.
public class GatewayTests
{
    [Fact]
    public void GetDataRoutesTheTickerAndReadsBackItsLastStoredQuote()
    {
        // EUR/USD is listed as country 1, instrument 6 (FX); the source stops at the licence check,
        // so the latest stored quote comes back.
        NortavikDataFunctions.ejecucion("DELETE FROM intraday_returns WHERE ticker = 'EUR/USD'");
        NortavikDataFunctions.ejecucion("INSERT INTO intraday_returns (ticker, price, dat) VALUES ('EUR/USD', 1.05, '2026-12-10')");
        NortavikDataFunctions.ejecucion("INSERT INTO intraday_returns (ticker, price, dat) VALUES ('EUR/USD', 1.0825, '2026-12-11')");
        var gw = new SelbeNorGetDataGateway.SelbeNorGetDataGateway();
        gw.getData("EUR/USD");
        Assert.Equal("6/1", gw.instrument + "/" + gw.country);
        Assert.Equal(1.0825, double.Parse(gw.price));
        Assert.Equal(new DateTime(2026, 12, 11), DateTime.Parse(gw.date));
    }

    [Fact]
    public void GetInfoTickerGivesTheListedCodesOrOneAndOne()
    {
        var gw = new SelbeNorGetDataGateway.SelbeNorGetDataGateway();
        gw.getInfoTicker("EUR/USD");
        Assert.Equal("6/1", gw.instrument + "/" + gw.country);
        gw.getInfoTicker("NOTLISTED");
        Assert.Equal("1/1", gw.instrument + "/" + gw.country);
    }

    [Fact]
    public void FlagImageComesFromTheCountryTable()
    {
        NortavikDataFunctions.ejecucion("DELETE FROM country WHERE id = 21");
        NortavikDataFunctions.ejecucion("INSERT INTO country (id, imgName) VALUES (21, 'testland.png')");
        var gw = new SelbeNorGetDataGateway.SelbeNorGetDataGateway();
        gw.getInfoTicker("BBVA.MC");
        Assert.Equal("afghanistan.png", gw.countryImg());
        Assert.Equal("testland.png", gw.getCountryImageByCountry(21));
        Assert.Equal("noflag.png", gw.getCountryImageByCountry(99));
    }
}
