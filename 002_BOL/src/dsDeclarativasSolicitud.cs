/*
 * An empty DataSet subtype with nothing beyond the base class's behaviour.
 */
namespace BOL
{
    public class dsDeclarativasSolicitud : System.Data.DataSet
    {
    }
}
