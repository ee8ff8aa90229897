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
