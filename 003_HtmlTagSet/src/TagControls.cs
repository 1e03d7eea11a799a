using System;
using System.Collections.Generic;
using System.Xml;

namespace HtmlTagSet
{
    public class TagControls
    {
        private string SelectedTagName;
        private string SelectedTagString;
        private string[] InputTagProperties = { "id", "accesskey", "class", "dir", "disabled", "lang", "maxlength",
                                              "name", "readonly", "size", "style", "type", "value", "tabindex", "xml:lang"};

        private string[] TableTagProperties = { "id", "bgcolor", "border", "class", "align", "cellspacing", "cellpadding",
                                              "dir", "frame", "height", "lang", "style", "summary", "title", "width"};

        private string[] TdTagProperties = { "id", "abbr", "axis", "char", "charoff", "class", "align", "colspan",
                                              "dir", "headers", "height", "lang", "rowspan", "scope", "style",
                                              "title", "valign", "width", "xml:lang"};

        private string[] TrTagProperties = { "id", "align", "char", "charoff", "class",
                                              "dir", "height", "lang", "style",
                                              "title", "valign", "width", "xml:lang"};

        private string[] DivTagProperties = {"id", "class", "dir", "lang", "style", "title"};

        private string[] ImgTagProperties = { "id", "alt", "border", "class", "dir", "height", "ismap", "lang", "longdesc", 
                                            "src", "style", "title", "usemap", "width", "xml:lang"};

        private string[] FormTagProperties = { "id","action", "class", "method", "name", "style", "target"};
        private string[] ScriptTagProperties = { "id", "charset", "language", "src", "type", "xml:space" };
        private string[] StyleTagProperties = { "id", "dir", "lang", "media", "title", "type", "xml:lang", "xml:space" };
        private string[] LinkTagProperties = { "dir", "charset", "class", "href", "hreflang" , "id" , "lang", "media", "rel", 
                                                 "rev", "style", "target", "title", "type", "xml:lang"};
        private string[] GeneralTagProperties = { "id", "class", "dir", "lang", "style", "title","xmlns", "xml:lang" };
        private string[] ParamTagProperties = { "name", "value" };
        private string[] ATagProperties = { "id", "accesskey", "charset", "class", "dir", "href", "hreflang", "lang", "rel", 
                                          "rev", "shape", "style", "tabindex", "target", "title", "type", "xml:lang"};
        private string[] ObjectTagProperties = { "id","archive", "class", "classid", "codebase", "codetype", "data", "declare", "dir","height", 
                                                  "lang", "name", "standby", "style", "tabindex", "title", "type", "usemap", "width","xml:lang"};
        private string[] MetaTagProperties = { "name", "content" };

     
        public HTMLTag loadTagProperty(string tagString)
        {
            HTMLTag tag = new HTMLTag();
            tag.Property = new List<TagProperty>();
            tag.EventsAtts = new List<TagAttribute>();
            string style = "";
            string alt = "";
            string titleval="";
            string srcval = "";
            string codebaseval = "";
            string standbyval = "";
            string classval = "";

            // The full text is kept so that later code in this class can refer back to the last
            // tag that was read.
            SelectedTagString = tagString;
            // epos is the index just past the first '>', so it also marks where the inner text
            // starts. If there is no '>', IndexOf returns -1 and epos becomes 0, which leaves
            // OpenTag empty.
            int epos = tagString.IndexOf(">")+1;
            string OpenTag = tagString.Substring(0, epos);
            // These seven attributes can hold spaces, so their quoted values are taken out before
            // the space split below. For example, style="color: red" yields the value color: red.
            style = PropertyString("style=", OpenTag);
            alt = PropertyString("alt=", OpenTag);
            srcval = PropertyString("src=", OpenTag);
            codebaseval = PropertyString("codebase=", OpenTag);
            titleval = PropertyString("title=", OpenTag);
            standbyval = PropertyString("standby=", OpenTag);
            classval = PropertyString("class=", OpenTag);
                                    
            // The first space ends the tag name. With no space, the tag is treated as having no
            // attributes at all.
            int spos = OpenTag.IndexOf(" "); 
            if (spos > 0)
            {
                // Index 1 skips the '<'. The length spos takes in the space, and Trim then removes
                // it.
                SelectedTagName = OpenTag.Substring(1, spos).Trim();
                tag.TagName = SelectedTagName;
                string tx = OpenTag.Substring(spos + 1);
                // This strips the closing '>' and the '/' of a self-closing form, so a trailing
                // "/>" does not turn into a bogus attribute.
                tx = tx.Trim(new char[] { '>', '/'});

                // Each pre-read value is cut from the attribute text, so style="color: red"
                // becomes style="". The split below then sees a single token, and the switch puts
                // the full value back.
                if (style != "")
                {
                    tx = tx.Replace(style, "");
                }
                if (alt != "")
                {
                    tx = tx.Replace(alt, "");
                }
                if (srcval != "")
                {
                    tx = tx.Replace(srcval, "");
                }
                if (titleval != "")
                {
                    tx = tx.Replace(titleval, "");
                }
                if (codebaseval != "")
                {
                    tx = tx.Replace(codebaseval, "");
                }
                if (standbyval != "")
                {
                    tx = tx.Replace(standbyval, "");
                }
                if (classval != "")
                {
                    tx = tx.Replace("class=\"" + classval + "\"", "class=\"\"").Replace("class='" + classval + "'", "class=''");
                }
                tx = tx.Trim();
                string[] propErties = HtmlTagPropertyString(SelectedTagName);                
               
                // Tokens are split on single spaces. Runs of spaces give empty tokens, and the
                // check below skips them.
                string[] Props = tx.Split(' ');
                for (int i = 0; i < Props.Length; i++)
                {
                    if (Props[i].Trim() != "")
                    {
                        if (Props[i].Contains("="))
                        {
                            bool blnfound = false;
                            string[] PropVal = Props[i].Split(new char[] { '=' }, 2);
                            // The text after the first '=' is the value, with its surrounding
                            // quotes removed.
                            string val = PropVal[1].Trim(new char[] { '\'', '"' });
                            // A token is kept as a property only if its name appears in the list
                            // for this tag. Any other name is tried against the event list next,
                            // and names matching neither list are dropped.
                            foreach (string prop in propErties)
                            {
                                if (prop == PropVal[0])
                                {
                                    blnfound = true;
                                    TagProperty pp = new TagProperty();
                                    pp.Name = PropVal[0];
                                    // For the seven attributes read earlier, the token holds an
                                    // empty value, so the stored full value replaces it.
                                    switch (prop)
                                    {
                                        case "title":
                                            pp.Value = titleval;
                                            break;
                                        case "style":
                                            pp.Value = style;
                                            break;
                                        case "alt":
                                            pp.Value = alt;
                                            break;
                                        case "src":
                                            pp.Value = srcval;
                                            break;
                                        case "codebase":
                                            pp.Value = codebaseval;
                                            break;
                                        case "standby":
                                            pp.Value = standbyval;
                                            break;
                                        case "class":
                                            pp.Value = classval != "" ? classval : val;
                                            break;
                                        default:
                                            pp.Value = val;
                                            break;
                                    }
                                    
                                    tag.Property.Add(pp);

                                    break;
                                }
                            }
                            if (!blnfound)
                            {
                                // Only these mouse and keyboard handlers are kept. They go into
                                // EventsAtts, not Property.
                                string[] events = {"onclick", "ondblclick", "onkeydown", "onkeypress", "onkeyup", "onmouseover",
                                               "onmouseout", "onmousedown", "onmouseup"};
                                foreach (string eve in events)
                                {
                                    if (eve == PropVal[0])
                                    {
                                        blnfound = true;
                                        TagAttribute aa = new TagAttribute();
                                        aa.Name = PropVal[0];
                                        aa.Value = val;
                                        tag.EventsAtts.Add(aa);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else //If tag has no proporties
            {
                // A bare tag such as "<br>" or "<br/>" becomes "br".
                tag.TagName = OpenTag.Trim(new char[] { '<', '>', '/' });
            }
            // Inner text is read only for tags that are not in the self-closing list.
            tag.SelfClose = SelfCloseTag(tag.TagName);
            if (!tag.SelfClose)
            {
                // LastIndexOf means that, if the same tag is nested, the inner text runs up to the
                // outermost closing tag. If there is no closing tag, InnerText stays "".
                int lpos = tagString.LastIndexOf("</" + tag.TagName + ">");
                if (lpos > -1)
                {
                    tag.InnerText = tagString.Substring(epos, lpos-epos);
                }
            }        
            return tag;
        }

        /// <summary>
        /// The match is on the exact, case-sensitive name. Any name not listed here gets the
        /// general set of attributes.
        /// </summary>
        public string[] HtmlTagPropertyString(string tagname)
        {
            string[] tagProp;
            switch (tagname)
            {
                case "table": tagProp = TableTagProperties;
                                  break;
                case "td": tagProp = TdTagProperties;
                                  break;
                case "tr": tagProp = TrTagProperties;
                                  break;
                case "input": tagProp = InputTagProperties;
                                  break;
                case "img": tagProp = ImgTagProperties;
                                  break;
                case "div": tagProp = DivTagProperties;
                                  break;
                case "form": tagProp = FormTagProperties;
                                  break;
                case "a": tagProp = ATagProperties;
                                  break;
                case "object": tagProp = ObjectTagProperties;
                                  break;
                case "param": tagProp = ParamTagProperties;
                                  break;
                case "script": tagProp = ScriptTagProperties;
                                  break;
                case "link": tagProp = LinkTagProperties;
                                  break;
                case "style": tagProp = StyleTagProperties;
                                  break;
                case "meta": tagProp = MetaTagProperties;
                                  break;
                default : tagProp = GeneralTagProperties;
                                  break;
            }
            return tagProp;
        }

        /// <summary>
        /// This returns the text between the quotes that follow proptxt, or "" if the attribute is
        /// missing or unquoted. The check styleSt &gt; 0 depends on OpenTag starting with '&lt;',
        /// so an attribute is never at index 0.
        /// </summary>
        private string PropertyString(string proptxt, string OpenTag)
        {
            string val = string.Empty;
            // This is a plain substring search, so "src=" also matches inside a longer name that
            // ends in "src=".
            int styleSt = OpenTag.IndexOf(proptxt);
            if (styleSt > 0)
            {
                // SVStart skips the name and the opening quote. For ' style="a"' with styleSt 1,
                // SVStart is 1 + 6 + 1 = 8, which points at 'a'.
                int SVStart = styleSt + proptxt.Length + 1;
                try{
                        if (OpenTag.Substring(SVStart-1, 1) == "'")
                        {
                            int SevEnd = OpenTag.IndexOf("'", SVStart);
                            int SLength = SevEnd - SVStart;
                            val = OpenTag.Substring(SVStart, SLength);

                        }
                        else if (OpenTag.Substring(SVStart-1, 1) == "\"")
                        {
                            int SevEnd = OpenTag.IndexOf("\"", SVStart);
                            int SLength = SevEnd - SVStart;
                            val = OpenTag.Substring(SVStart, SLength);

                        }
                    }
                    catch (Exception)
                    {
                    val = "";
                    }
                    
            }
            return val;
        }

        public HTMLTag ReadTagPropertyString(string _seltex)
        {
            HTMLTag tag = new HTMLTag();
            tag.Property = new List<TagProperty>();
            string style = "";
            int epos = _seltex.IndexOf(">") + 1;
            string OpenTag = _seltex.Substring(1, epos - 1);
            int styleSt = OpenTag.IndexOf("style='");
            if (styleSt > -1)
            {
                style = OpenTag.Substring(styleSt + 7, OpenTag.IndexOf("'", styleSt + 7) - (styleSt + 7));
            }
            else
            {
                styleSt = OpenTag.IndexOf("style=\"");
                if (styleSt > -1)
                {
                    style = OpenTag.Substring(styleSt + 7, OpenTag.IndexOf("\"", styleSt + 7) - (styleSt + 7));
                }
            }
            int spos = OpenTag.IndexOf(" "); 
            if (spos > 0)
            {
                tag.TagName = OpenTag.Substring(0, spos).Trim( new char[] { ' '});
                string tx = OpenTag.Substring(spos + 1);
                tx = tx.Replace(">", "");
                if (style != "")
                {
                    tx = tx.Replace(style, "");
                }

                tx = tx.Trim(new char[] { ' ' });
                string[] Props = tx.Split(' ');
                for (int i = 0; i < Props.Length; i++)
                {
                    string[] PropVal = Props[i].Split(new char[] { '=' }, 2);
                    if (PropVal.Length < 2)
                    {
                        continue;
                    }
                    string val = PropVal[1].Replace("'", "");
                    val = val.Replace("\"", "");
                    TagProperty pp = new TagProperty();
                    pp.Name = PropVal[0];
                    if (PropVal[0] == "style")
                    {
                        pp.Value = style;
                    }
                    else
                    {
                        pp.Value = val;
                    }
                    tag.Property.Add(pp);
                }
            }
            else //If tag has no proporties
            {
                tag.TagName = OpenTag.Trim(new char[] { '<', '>', '/' });
            }
            tag.SelfClose = SelfCloseTag(tag.TagName);
            return tag;
        }

        /// <summary>
        /// The comparison ignores case, so "IMG" counts as self-closing.
        /// </summary>
        public bool SelfCloseTag(string tagname)
        {
            bool blnsclose = false;
            string[] SelTags = { "img", "br", "hr", "input", "param", "link", "meta" };
            foreach(string selftag in SelTags)
            {
                if (tagname.ToLower() == selftag)
                {
                    blnsclose = true;
                    break;
                }
            }
            return blnsclose;
        }
        /// <summary>
        /// This updates the first entry with a matching name, or appends a new one if none matches.
        /// The list passed in is changed in place and returned.
        /// </summary>
        public List<TagAttribute> SetAttribute(List<TagAttribute> attr, string aname, string avalue)
        { 
            bool blnfound = false;
            for(int i=0; i<attr.Count; i++)
            {
                if (attr[i].Name == aname)
                {
                    attr[i].Value = avalue;
                    blnfound = true;
                    break;
                }
            }
            if (!blnfound)
            {
                TagAttribute tgp = new TagAttribute();
                tgp.Name = aname;
                tgp.Value = avalue;
                attr.Add(tgp);
            }
            return attr;
        }

        /// <summary>
        /// This follows the same update-or-append rule as SetAttribute, applied to tag properties.
        /// </summary>
        public List<TagProperty> SetTagProperty(List<TagProperty> stp, string pname, string nvalue)
        { 
            bool blnfound = false;
            for(int i=0; i<stp.Count; i++)
            {
                if (stp[i].Name == pname)
                {
                    stp[i].Value = nvalue;
                    blnfound = true;
                    break;
                }
            }
            if (!blnfound)
            {
                TagProperty tgp = new TagProperty();
                tgp.Name = pname;
                tgp.Value = nvalue;
                stp.Add(tgp);
            }
            return stp;
        }

        /// <summary>
        /// Properties and events with empty values are left out. All values are written in double
        /// quotes without escaping, so a value that holds '"' will end the attribute early.
        /// </summary>
        public string BuildHtmlTagString(HTMLTag htmltag)
        {
            string tagString = "<"+htmltag.TagName;
            foreach (TagProperty tp in htmltag.Property)
            {
                if (tp.Value != "")
                {
                    tagString = tagString + " " + tp.Name + "=\"" + tp.Value + "\"";
                }
            }
            foreach (TagAttribute ta in htmltag.EventsAtts)
            {
                if (ta.Value != "")
                {
                    tagString = tagString + " " + ta.Name + "=\"" + ta.Value + "\"";
                }
            }
            // Self-closing is decided again from the name, not from htmltag.SelfClose.
            if (SelfCloseTag(htmltag.TagName))
            {
                tagString += " />";
            }
            else
            {
                tagString = tagString + ">" + htmltag.InnerText + "</" + htmltag.TagName + ">";
            }
            return tagString;
        }

        /// <summary>
        /// This returns null if the head has no style element. It returns an empty list if the text
        /// is not wrapped in &lt;head&gt;…&lt;/head&gt;.
        /// </summary>
        public List<StyleBlock> GetStyleTag(string HeadTag)
        {
            List<StyleBlock> SteCssBlocks = new List<StyleBlock>();
            
            HeadTag= HeadTag.Trim(new char[] { ' ', '\n', '\r', '\t'});
            // XmlReader needs well-formed markup, so HTML-only forms such as an unclosed tag will
            // make the reader throw.
            if(HeadTag.StartsWith("<head>") && HeadTag.EndsWith("</head>") )
            {
              XmlReader reader = XmlReader.Create(new System.IO.StringReader(HeadTag));
              reader.ReadToFollowing("style"); 
                // After a failed ReadToFollowing the reader is at end of file, where Name is "".
                if (reader.Name == "")
                {
                    return null;
                }

                while (reader.Name == "style")
                {

                    StyleBlock CssTag = new StyleBlock();
                    CssTag.type = reader.GetAttribute("type");
                    // ReadInnerXml moves the reader past the end tag. This is why the next
                    // ReadToFollowing can find the following sibling style element.
                    CssTag.StyleNames = GetStyleNames(reader.ReadInnerXml());

                    SteCssBlocks.Add(CssTag);
                    reader.ReadToFollowing("style"); // set cusor to the next style tag
                }
            }
            return SteCssBlocks;
        }

        /// <summary>
        /// The text is split on '}'. The piece after the last '}' is only whitespace and gets
        /// skipped because its name is empty. Text with no '}', or with '}' at index 0, gives an
        /// empty list.
        /// </summary>
        public List<CssStyleName> GetStyleNames(string styltxt)
        {
            List<CssStyleName> stylNameList = new List<CssStyleName>();
            if (styltxt.IndexOf("}") > 0)
            {
                string[] Stylen = styltxt.Split('}');
                foreach (string sn in Stylen)
                {
                    string[] tdtl = sn.Split('{');
                    // For "p { color: red; }", the name is "p" and the one property is color=red.
                    // Tabs are removed anywhere in the selector.
                    string stynam = tdtl[0].Trim(new char[]{' ', '\n', '\r'});
                    stynam = stynam.Replace("\t", "");

                    if (stynam.Length > 0)
                    {
                        CssStyleName csnam = new CssStyleName();
                        csnam.Name = stynam;
                        csnam.StyleProperty = new List<TagAttribute>();

                        // Declarations without a ':', such as the empty piece after the final ';',
                        // are ignored.
                        string[] prop = tdtl[1].Split(';');
                        foreach (string st in prop)
                        {
                            int spt = st.IndexOf(":");
                            if (spt > -1)
                            {
                                TagAttribute attr = new TagAttribute();
                                attr.Name = st.Substring(0, spt).Trim();
                                attr.Value = st.Substring(spt + 1).Trim();
                                csnam.StyleProperty.Add(attr);
                            }
                        }
                        stylNameList.Add(csnam);
                    }
                }
            }
            return stylNameList;
        }
        /// <summary>
        /// This reads only the first style element. If the input is not a complete
        /// &lt;style…&lt;/style&gt; string, it returns an empty block with a null type.
        /// </summary>
        public StyleBlock HtmlStyleTag(string styletag)
        {
            StyleBlock style = new StyleBlock();
            if (styletag.StartsWith("<style") && styletag.EndsWith("</style>"))
            {
                XmlReader reader = XmlReader.Create(new System.IO.StringReader(styletag));
                reader.ReadToFollowing("style");

                if (reader.Name == "style")
                {
                    style.type = reader.GetAttribute("type");
                    style.StyleNames = GetStyleNames(reader.ReadInnerXml());                   
                    reader.ReadToFollowing("style");
                }
            }
            return style;
        }
        /// <summary>
        /// The block is written with fixed indentation of four, eight and twelve spaces. Every
        /// declaration ends with ';'.
        /// </summary>
        public string BuildtStyleTag(StyleBlock style)
        {
            string txt = "    <style type=\""+style.type+"\">\n";

            foreach(CssStyleName stname in style.StyleNames)
            {
                txt = txt+"        "+stname.Name+ " {\n";
                foreach (TagAttribute attr in stname.StyleProperty)
                {
                    txt = txt + "            " +attr.Name + ": "+ attr.Value+";\n";
                }
                txt = txt + "        }\n";
            }
             txt += "    </style>";
            return txt;
        }

        public List<TagAttribute> getStyleAttribute(string styltxt)
        {
            List<TagAttribute> StyleAttrList = new List<TagAttribute>();
          
            // Outer ';' characters and whitespace are trimmed first, so "color: red;" gives a
            // single pair. Any piece without ':' is dropped.
            styltxt = styltxt.Trim(new char[] { ' ', '\n', '\r', ';', '\t'});
            string[] tdtl = styltxt.Split(';');
            foreach (string sn in tdtl)
            {
                int spt = sn.IndexOf(":");
                if (spt > -1)
                {
                    TagAttribute attr = new TagAttribute();                    
                    attr.Name = sn.Substring(0, spt).Trim();
                    attr.Value = sn.Substring(spt + 1).Trim();
                    StyleAttrList.Add(attr);                        
                }
            }
            return StyleAttrList;
        }

    }


     public class TagProperty
    {
        public string Name;
        public string Value;
    }

    public class HTMLTag
    {
        public string TagName = "";
        public List<TagProperty> Property = new List<TagProperty>();
        public List<TagAttribute> EventsAtts = new List<TagAttribute>();
        public string InnerText = "";
        public bool SelfClose;
    }

    public class TagAttribute
    {
        public string Name;
        public string Value;
    }

    public class StyleBlock
    {
        public string type;
        public List<CssStyleName> StyleNames = new List<CssStyleName>();
    }

    /// <summary>
    /// This has the same shape as StyleBlock, plus the href of a linked stylesheet.
    /// </summary>
    public class LinkBlock
    {
        public string type;
        public string href = "";
        public List<CssStyleName> StyleNames = new List<CssStyleName>();
    }

    public class CssStyleName
    {
       public string Name;
       public List<TagAttribute> StyleProperty = new List<TagAttribute>();
    }
    
}
