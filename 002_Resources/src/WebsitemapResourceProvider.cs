using System.Globalization;
using System.Resources;
using System.Web.Compilation;

namespace Resources
{
    /// <summary>
    /// Serves the site map's $resources:Websitemap,... expressions from the Websitemap class and the
    /// resources compiled with it (web.config names this factory).
    /// </summary>
    public class WebsitemapResourceProviderFactory : ResourceProviderFactory
    {
        public override IResourceProvider CreateGlobalResourceProvider(string classKey)
        {
            return new WebsitemapResourceProvider();
        }

        public override IResourceProvider CreateLocalResourceProvider(string virtualPath)
        {
            return new WebsitemapResourceProvider();
        }
    }

    internal class WebsitemapResourceProvider : IResourceProvider
    {
        public object GetObject(string resourceKey, CultureInfo culture)
        {
            return Websitemap.ResourceManager.GetObject(resourceKey, culture ?? Websitemap.Culture);
        }

        public IResourceReader ResourceReader
        {
            get { return null; }
        }
    }
}
