// Stand-in for a library on the update server: an empty assembly with a file version (start.sh builds it under each name and version it needs).
[assembly: System.Reflection.AssemblyFileVersion("1.0.0.0")]
