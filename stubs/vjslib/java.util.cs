// Stand-in for J#'s vjslib: java.util.Enumeration, as NetZIP walks the entries of a zip file.
namespace java.util
{
	public interface Enumeration
	{
		bool hasMoreElements();
		object nextElement();
	}
}
