// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// The LorraVik code only imports these namespaces; one public type each makes them exist.

namespace DevComponents.DotNetBar.Rendering
{
    public sealed class NamespaceMarker { private NamespaceMarker() { } }
}

namespace DevComponents.DotNetBar.Ribbon
{
    public sealed class NamespaceMarker { private NamespaceMarker() { } }
}

namespace DevComponents.AdvTree
{
    public sealed class NamespaceMarker { private NamespaceMarker() { } }
}
