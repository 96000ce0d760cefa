internal sealed partial class DataSourceSelector
{
    // Methods
    public DataSourceSelector()
    {
    }
}
