// Stand-in for DDCssLib, the style sheet library of the ActiveReports engine: a named rule of CSS-like text.
namespace DDCssLib
{
    public class StyleSheetRule
    {
        public string Style { get; }
        public string Name { get; }
        public string BasedOn { get; }
        public StyleSheetRule(string style, string name, string basedOn = null) { Style = style; Name = name; BasedOn = basedOn; }
    }
}
