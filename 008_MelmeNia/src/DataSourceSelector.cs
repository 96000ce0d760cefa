internal sealed partial class DataSourceSelector
{
    // Methods
    public DataSourceSelector()
    {
    }

    // Where MelmeNiaWebAlerts reads the alerts: true = the database (RenveDex.alertasWeb), as the
    // <useDB> tag of the config file named alertas says; false, or no such file or tag = the HTTP feed.
    internal static bool useDB()
    {
        try
        {
            System.Xml.XmlDocument xml = new System.Xml.XmlDocument();
            xml.Load(System.AppDomain.CurrentDomain.BaseDirectory + "alertas");
            return bool.Parse(xml.GetElementsByTagName("useDB")[0].InnerText.Trim());
        }
        catch (System.Exception)
        {
            return false;
        }
    }
}
