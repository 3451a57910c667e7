// Stand-in for a filter plugin DLL of the gateway service: only its version information, which the plugin list shows.
using System.Reflection;

[assembly: AssemblyTitle("Links filter plugin (stand-in)")]
[assembly: AssemblyCompany("example.org")]
[assembly: AssemblyVersion("1.2.0.0")]
[assembly: AssemblyFileVersion("1.2.0.0")]
