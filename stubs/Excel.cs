// Stand-in for Microsoft Excel's interop (Microsoft.Office.Interop.Excel). Excel is a whole host program and is
// not rebuilt here: Pandora's info form only creates an Application to learn whether Excel is at hand, so this is
// a plain class whose creation succeeds.
namespace Microsoft.Office.Interop.Excel
{
    public class Application
    {
    }
}
