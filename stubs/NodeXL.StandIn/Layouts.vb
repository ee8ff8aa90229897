' Stand-in for the NodeXL layouts (Smrf.NodeXL.Layouts), which can't be had here: each names a
' layout that the stand-in control draws as a circle of vertices.
Namespace Smrf.NodeXL.Layouts
    Public MustInherit Class LayoutBase
    End Class
    Public Class CircleLayout
        Inherits LayoutBase
    End Class
    Public Class FruchtermanReingoldLayout
        Inherits LayoutBase
    End Class
    Public Class GridLayout
        Inherits LayoutBase
    End Class
    Public Class PolarAbsoluteLayout
        Inherits LayoutBase
    End Class
    Public Class PolarLayout
        Inherits LayoutBase
    End Class
    Public Class RandomLayout
        Inherits LayoutBase
    End Class
    Public Class SinusoidHorizontalLayout
        Inherits LayoutBase
    End Class
    Public Class SinusoidVerticalLayout
        Inherits LayoutBase
    End Class
    Public Class SpiralLayout
        Inherits LayoutBase
    End Class
End Namespace

' The program imports these namespaces without using a member of them.
Namespace Smrf.NodeXL.Algorithms
End Namespace
Namespace Smrf.NodeXL.Control.Wpf
End Namespace
Namespace Smrf.NodeXL.Visualization.Wpf.ColorConverters
End Namespace
Namespace Smrf.NodeXL.Visualization.Wpf.MappingUserControls
End Namespace
