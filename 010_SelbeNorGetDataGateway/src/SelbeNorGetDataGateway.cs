/*
 * Fetches a current quote for one ticker into public string fields. The ticker's instrument and
 * country are read from a lookup table, and that pair chooses which external quote source is
 * queried for price, change and date, and in some cases volume, open or ask. The fields act as
 * shared output state, so a caller runs getData or getInfoTicker first and then reads the fields
 * or calls countryImg, which relies on the country value those methods set. When the isDr flag is
 * on, a usable price is stored as the intraday value, and a failed fetch is replaced by the stored
 * one.
 */
using System;
using System.Data.SqlClient;
using System.Data;
namespace SelbeNorGetDataGateway
{
    public class SelbeNorGetDataGateway
    {
        public string ticker;
        public string price;
        public string priceAsk;
        public string change;
        public string date;
        public string volume;
        public string open;
        public Int16 instrument;
        public Int16 country;

        /// <summary>
        /// Read once, when the instance is built. Its text form ("True" or "False") is passed to
        /// every source call, and it decides whether the intraday store is written or read after a
        /// fetch.
        /// </summary>
        private Boolean isDr = RenveDex.configurationDAL.getDr();

        public SelbeNorGetDataGateway()
        {

        }

        /// <summary>
        /// Uses the country field, which is 0 until getData or getInfoTicker has set it.
        /// </summary>
        public string countryImg()
        {

            return getCountryImageByCountry(country);        

        }

        /// <summary>
        /// Results land in the public fields rather than a return value; the ticker parameter is
        /// the one used throughout, not the ticker field.
        /// </summary>
        public void getData(string ticker)
        {

            DataTable dtInfo = RenveDex.gatewayDAL.getTicker(ticker);

            // A null table ends the method with every field unchanged and no intraday fallback.
            if (dtInfo != null)
            {
                try
                {
                    if (dtInfo.Rows.Count > 0)
                    {
                    
                        // These direct casts need both columns to hold Int16 values; any other
                        // type throws an InvalidCastException that goes to the catch below.
                        Int16 countryId = (Int16)dtInfo.Rows[0]["countryId"];
                        Int16 instrumentId = (Int16)dtInfo.Rows[0]["instrument"];

                        // Only these three are cleared. Volume, priceAsk and date keep values from
                        // an earlier call on the same instance unless the chosen branch assigns
                        // them.
                        price = "";
                        change = "";
                        open ="";
                            
                        int attempts = 0;

                        // The loop repeats only when a branch finishes without throwing and leaves
                        // price exactly "". For example, instrument 1 with country 3 matches no
                        // inner case, so three passes run and nothing is fetched. A null price
                        // also ends the loop, and any exception skips the remaining attempts.
                        while (price == "" && attempts < 3) // ciclo para traer los datos, en caso de fallar sigue ciclando, maximo intentos es 3
                        {
                            instrument = instrumentId;
                            country = countryId;
                            switch (instrumentId)
                            {
                                case 1: // acciones
                                    switch (countryId)
                                    {
                                        case 1: //yhahoo 

                                            PrileLia.yahoo yahooSource = new PrileLia.yahoo();
                                            yahooSource.getData(ticker, isDr.ToString());
                                            price = Convert.ToString(yahooSource.getPrice(isDr.ToString()));
                                            volume = Convert.ToString(yahooSource.getVolume(isDr.ToString()));
                                            change = Convert.ToString(yahooSource.getChange(isDr.ToString()));
                                            open = Convert.ToString(yahooSource.getOpen(isDr.ToString()));
                                            // The date is built without zero padding, so the fifth
                                            // of March comes out as year-3-5.
                                            date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                            yahooSource = null;
                                            break;

                                        case 2: // intraday la nacion
                                            PrileLia.laNacion objLaNacion = new PrileLia.laNacion();
                                            objLaNacion.getDataStocks(isDr.ToString());
                                            price = objLaNacion.getPrice(ticker, isDr.ToString()).ToString();
                                            change = objLaNacion.getChange(ticker, isDr.ToString()).ToString();
                                            date = objLaNacion.getDate(ticker, isDr.ToString()).ToString();

                                            // The date the source returned is discarded here, so
                                            // only today's date reaches the caller and the
                                            // intraday store.
                                            date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                            objLaNacion = null;
                                            break;
                                    }
                                    break;

                                case 2: //bonos la nacion
                                    PrileLia.laNacion objLaNacionB = new PrileLia.laNacion();
                                    objLaNacionB.getDataBonds(isDr.ToString());
                                    price = Convert.ToString(objLaNacionB.getPrice(ticker, isDr.ToString()));
                                    change = Convert.ToString(objLaNacionB.getChange(ticker, isDr.ToString()));
                                    date = Convert.ToString(objLaNacionB.getDate(ticker, isDr.ToString()));

                                    date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;

                                    objLaNacionB.Dispose();
                                    objLaNacionB = null;
                                    break;

                                case 3: //Opciones
                                    PrileLia.laNacion objLaNacionO = new PrileLia.laNacion();
                                    objLaNacionO.getDataOptions(isDr.ToString());
                                    price = Convert.ToString(objLaNacionO.getPrice(ticker, isDr.ToString()));
                                    change = Convert.ToString(objLaNacionO.getChange(ticker, isDr.ToString()));
                                    date = Convert.ToString(objLaNacionO.getDate(ticker, isDr.ToString()));

                                    date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                    objLaNacionO = null;
                                    break;
                                case 4: // bonos bloomberg y ambito

                                    // Country 1 is served by Bloomberg; any other country falls to
                                    // the else branch.
                                    if (countryId == 1) // bloomber
                                    {
                                        PrileLia.Bloomberg objBB = new PrileLia.Bloomberg();
                                        objBB.getDataRates(isDr.ToString());

                                        // Both Bloomberg calls run before any per-ticker lookup,
                                        // in this order.
                                        objBB.getRates(isDr.ToString());

                                        price = objBB.getPrice(ticker, isDr.ToString()).ToString();
                                        change = objBB.getChange(ticker, isDr.ToString());
                                        date = objBB.getDate(ticker, isDr.ToString());//se setea fecha de hoy por que no devuelve nada
                                        date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                        objBB = null;
                                    }
                                    else //ambito
                                    {

                                        PrileLia.ambito objAMBIT = new PrileLia.ambito();
                                        objAMBIT.getDataRates(isDr.ToString());
                                        price = (objAMBIT.getPrice(ticker, isDr.ToString())).ToString();
                                        change = (objAMBIT.getChange(ticker, isDr.ToString()));
                                        date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                        objAMBIT = null;
                                    }
                                    break;
                                case 5: // futuros
                                    PrileLia.Bloomberg objBBFutures = new PrileLia.Bloomberg();
                                    objBBFutures.getDataFutures(isDr.ToString());
                                    objBBFutures.getFutures(isDr.ToString());
                                    price = objBBFutures.getPrice(ticker, isDr.ToString()).ToString();
                                    change = objBBFutures.getChange(ticker, isDr.ToString()).ToString();
                                    date = (objBBFutures.getDate(ticker, isDr.ToString()));
                                    date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                    objBBFutures = null;
                                    break;

                                case 6: // FX
                                    PrileLia.yahoo obFX = new PrileLia.yahoo();
                                    // Every '=' is stripped before the lookup, so a ticker like
                                    // "ABC=X" is requested as "ABCX".
                                    obFX.getFXData(ticker.Replace("=", string.Empty), isDr.ToString());
                                    // The bid becomes price and the ask goes to priceAsk; change
                                    // is never set here, so it stays "" from the reset.
                                    price = obFX.getFXBid(isDr.ToString());
                                    priceAsk = obFX.getFXAsk(isDr.ToString());
                                    date = DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day;
                                    obFX = null;
                                    break;

                                // This branch sets no date, so date keeps whatever an earlier call
                                // left in it.
                                case 7: //riesgo pais
                                    PrileLia.ambito riesgoPaisSource = new PrileLia.ambito();
                                    riesgoPaisSource.getDataRiesgoPais(isDr.ToString());
                                    price = (riesgoPaisSource.getPrice(ticker, isDr.ToString())).ToString();
                                    change = (riesgoPaisSource.getChange(ticker, isDr.ToString()));
                                    riesgoPaisSource = null;
                                    break;
                            }
                            attempts++;
                        }//fin ciclo while
                        if ((isDr))
                        {
                            // Empty, "N/A" and null prices count as failed fetches. Only a usable
                            // price with a non-empty ticker is written to the store.
                            if (price != "" && price != "N/A" && ticker != string.Empty && price != null)
                            {
                                RenveDex.tickerDAL.insertIntraDayReturn(ticker, price, date);
                            }
                            else
                            {
                                // The ref arguments let the stored intraday value overwrite price
                                // and date in place.
                                RenveDex.tickerDAL.getIntraDayReturn(ticker, ref price, ref date);
                            }
                        }
                    }
                    else
                    {
                        // Thrown so that an unknown ticker reaches the same catch and fallback as
                        // a failed fetch.
                        throw new Exception("No se ha encontrado el ticker");
                    }

                }
                catch (Exception ex)
                {
                    // The exception is swallowed. Without the isDr flag, the fields stay as far as
                    // the failed branch got, with price possibly still "".
                    if ((isDr))
                    {
                        RenveDex.tickerDAL.getIntraDayReturn(ticker, ref price, ref date);
                    }
                }
                // Runs after both success and a caught exception, because the catch does not
                // rethrow.
                dtInfo.Dispose();
                dtInfo = null;
            }
        }

        /// <summary>
        /// Resolves only instrument and country, with no quote fetch; this is enough for
        /// countryImg.
        /// </summary>
        public void getInfoTicker(string ticker)
        {

            DataTable dtInfo = RenveDex.gatewayDAL.getTicker(ticker);

            // Defaults apply when the table is null or has no rows, so an unknown ticker reads as
            // instrument 1, country 1.
            country = 1;
            instrument = 1;

            if (dtInfo != null)
            {

                if (dtInfo.Rows.Count > 0)
                {
                    country = (Int16)dtInfo.Rows[0]["countryId"];
                    instrument = (Int16)dtInfo.Rows[0]["instrument"];
                }
                dtInfo.Dispose();
                dtInfo = null;
            }

        }

        /// <summary>
        /// Takes an int, so the Int16 country field widens implicitly when countryImg passes it.
        /// </summary>
        public string getCountryImageByCountry(int _country) {
            //Suponiendo que siempre existe el país
            return RenveDex.instrumentDAL.getImgNameByCountryId(_country);          
        }

    }
}
