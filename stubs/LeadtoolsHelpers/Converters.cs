// Stand-in for the imaging toolkit's helper LeadtoolsFunctions.Functions.Converters: System.Drawing rectangles to LeadRect.
using System.Drawing;
using Leadtools;

namespace LeadtoolsFunctions.Functions
{
    public static class Converters
    {
        public static LeadRect ConvertRect(Rectangle rect)
        {
            return new LeadRect { Left = rect.Left, Top = rect.Top, Right = rect.Right, Bottom = rect.Bottom };
        }
    }
}
