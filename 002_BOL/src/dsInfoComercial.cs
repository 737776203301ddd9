/*
 * An empty DataSet subtype; any tables must be added by callers.
 */
namespace BOL
{
    public class dsInfoComercial : System.Data.DataSet
    {
    }
}
