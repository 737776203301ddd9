/*
 * An empty DataSet subtype; any tables must be added by callers.
 */
namespace BOL
{
    public class dsModeloIC03 : System.Data.DataSet
    {
    }
}
