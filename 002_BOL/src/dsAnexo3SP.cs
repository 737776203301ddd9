/*
 * An empty DataSet subtype; any tables must be added by callers.
 */
namespace BOL
{
    public class dsAnexo3SP : System.Data.DataSet
    {
    }
}
