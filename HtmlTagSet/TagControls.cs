/*
 * Converts between HTML tag strings and an editable object model. loadTagProperty and
 * ReadTagPropertyString parse one tag into an HTMLTag, SetTagProperty and SetAttribute edit its
 * lists, and BuildHtmlTagString writes it back as markup. loadTagProperty keeps only the
 * attributes that HtmlTagPropertyString lists for the tag name, plus a fixed set of mouse and key
 * events, while ReadTagPropertyString keeps every name=value token. A second path handles CSS:
 * GetStyleTag and HtmlStyleTag read style elements with XmlReader, GetStyleNames and
 * getStyleAttribute split rule text into name/value pairs, and BuildStyleTag writes a StyleBlock
 * back as indented text. SelfCloseTag decides, on both parse and build, whether a tag gets a
 * closing tag.
 */
using System;
using System.Collections.Generic;
using System.Xml;

namespace HtmlTagSet
{
    /// <summary>
    /// Holds the attribute lists as instance fields, and loadTagProperty overwrites SelectedTagName
    /// and SelectedTagString on each call, so an instance carries the state of its last parse.
    /// </summary>
    public class TagControls
    {
        /// <summary>
        /// Set by loadTagProperty from the text between '&lt;' and the first space; it keeps its
        /// previous value when the parsed tag has no attributes.
        /// </summary>
        private string SelectedTagName;
        /// <summary>
        /// Overwritten with the full string passed to loadTagProperty on each call.
        /// </summary>
        private string SelectedTagString;
        /// <summary>
        /// Each array below lists the attribute names that loadTagProperty keeps for one tag.
        /// Matching is exact and case-sensitive, so "ID" or "Style" would not match.
        /// </summary>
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
        /// <summary>
        /// The fallback for any tag name that HtmlTagPropertyString does not switch on, such as
        /// "span" or "p".
        /// </summary>
        private string[] GeneralTagProperties = { "id", "class", "dir", "lang", "style", "title","xmlns", "xml:lang" };
        /// <summary>
        /// The param and meta lists have no "id", so an id on those tags is dropped by
        /// loadTagProperty.
        /// </summary>
        private string[] ParamTagProperties = { "name", "value" };
        private string[] ATagProperties = { "id", "accesskey", "charset", "class", "dir", "href", "hreflang", "lang", "rel", 
                                          "rev", "shape", "style", "tabindex", "target", "title", "type", "xml:lang"};
        private string[] ObjectTagProperties = { "id","archive", "class", "classid", "codebase", "codetype", "data", "declare", "dir","height", 
                                                  "lang", "name", "standby", "style", "tabindex", "title", "type", "usemap", "width","xml:lang"};
        private string[] MetaTagProperties = { "name", "content" };

     
        /// <summary>
        /// Parses one tag string, which may be a full element with inner text, into an HTMLTag.
        /// Quoted values that may contain spaces are pulled out first, and the rest of the opening
        /// tag is split on spaces into name=value tokens. A token is kept as a property if its name
        /// is in the tag's list, or as an event attribute if it is one of nine mouse and key
        /// events; any other token is dropped.
        /// </summary>
        public HTMLTag loadTagProperty(string tagString)
        {
            HTMLTag tag = new HTMLTag();
            tag.Property = new List<TagProperty>();
            tag.EventsAtts = new List<TagAttribute>();
            // These hold the raw quoted values. "" means the attribute is absent, unquoted or
            // malformed, as returned by PropertyString.
            string style = "";
            string alt = "";
            string titleval="";
            string srcval = "";
            string codebaseval = "";
            string standbyval = "";
            string classval = "";

            SelectedTagString = tagString;
            // epos is the index just past the first '>', so it also marks where the inner text
            // starts. If there is no '>', IndexOf returns -1 and epos becomes 0, which leaves
            // openTag empty.
            int epos = tagString.IndexOf(">")+1;
            string openTag = tagString.Substring(0, epos);
            // These seven attributes can hold spaces, so their quoted values are taken out before
            // the space split below. For example, style="color: red" yields the value color: red.
            style = PropertyString("style=", openTag);
            alt = PropertyString("alt=", openTag);
            srcval = PropertyString("src=", openTag);
            codebaseval = PropertyString("codebase=", openTag);
            titleval = PropertyString("title=", openTag);
            standbyval = PropertyString("standby=", openTag);
            classval = PropertyString("class=", openTag);
                                    
            // The first space ends the tag name. For "<input type='text'>" spos is 6, so the name
            // is taken from index 1 for 6 characters, "input " is trimmed to "input", and
            // attributeText starts at "type".
            int spos = openTag.IndexOf(" "); 
            if (spos > 0)
            {
                SelectedTagName = openTag.Substring(1, spos).Trim();
                tag.TagName = SelectedTagName;
                string attributeText = openTag.Substring(spos + 1);
                // Trimming '>' and '/' removes the end of the opening tag, including the slash of
                // a form like "<img src='a' />".
                attributeText = attributeText.Trim(new char[] { '>', '/'});

                // Removing each stored value leaves tokens like style="", so the split on spaces
                // no longer breaks the value apart; the switch below puts the full value back.
                if (style != "")
                {
                    attributeText = attributeText.Replace(style, "");
                }
                if (alt != "")
                {
                    attributeText = attributeText.Replace(alt, "");
                }
                if (srcval != "")
                {
                    attributeText = attributeText.Replace(srcval, "");
                }
                if (titleval != "")
                {
                    attributeText = attributeText.Replace(titleval, "");
                }
                if (codebaseval != "")
                {
                    attributeText = attributeText.Replace(codebaseval, "");
                }
                if (standbyval != "")
                {
                    attributeText = attributeText.Replace(standbyval, "");
                }
                // class is replaced only in its exact quoted forms, leaving an emptied class=""
                // token for the switch below.
                if (classval != "")
                {
                    attributeText = attributeText.Replace("class=\"" + classval + "\"", "class=\"\"").Replace("class='" + classval + "'", "class=''");
                }
                attributeText = attributeText.Trim();
                // Tag names not matched by HtmlTagPropertyString get GeneralTagProperties.
                string[] tagProperties = HtmlTagPropertyString(SelectedTagName);                
               
                // Runs of spaces produce empty tokens, which the check below skips. Tokens without
                // '=', such as a bare "disabled", are skipped too.
                string[] tokens = attributeText.Split(' ');
                for (int i = 0; i < tokens.Length; i++)
                {
                    if (tokens[i].Trim() != "")
                    {
                        if (tokens[i].Contains("="))
                        {
                            bool found = false;
                            // Splitting with a limit of 2 keeps any later '=' inside the value, so
                            // href='a?b=c' gives the name href and the value a?b=c.
                            string[] nameValue = tokens[i].Split(new char[] { '=' }, 2);
                            // The text after the first '=' is the value, with its surrounding
                            // quotes removed.
                            string val = nameValue[1].Trim(new char[] { '\'', '"' });
                            // Each matching token adds its own property, so an attribute written
                            // twice appears twice in the list.
                            foreach (string prop in tagProperties)
                            {
                                if (prop == nameValue[0])
                                {
                                    found = true;
                                    TagProperty property = new TagProperty();
                                    property.Name = nameValue[0];
                                    // For the seven attributes read earlier, the token holds an
                                    // empty value, so the stored full value replaces it.
                                    switch (prop)
                                    {
                                        case "title":
                                            property.Value = titleval;
                                            break;
                                        case "style":
                                            property.Value = style;
                                            break;
                                        case "alt":
                                            property.Value = alt;
                                            break;
                                        case "src":
                                            property.Value = srcval;
                                            break;
                                        case "codebase":
                                            property.Value = codebaseval;
                                            break;
                                        case "standby":
                                            property.Value = standbyval;
                                            break;
                                        case "class":
                                            // class uses the stored value when PropertyString
                                            // found one, else the token value, so an unquoted
                                            // class=x still comes through as x.
                                            property.Value = classval != "" ? classval : val;
                                            break;
                                        default:
                                            property.Value = val;
                                            break;
                                    }
                                    
                                    tag.Property.Add(property);

                                    break;
                                }
                            }
                            if (!found)
                            {
                                // These nine event names are checked only when the name was not a
                                // listed property. They go to EventsAtts rather than Property, and
                                // BuildHtmlTagString writes them after all properties.
                                string[] events = {"onclick", "ondblclick", "onkeydown", "onkeypress", "onkeyup", "onmouseover",
                                               "onmouseout", "onmousedown", "onmouseup"};
                                foreach (string eventName in events)
                                {
                                    if (eventName == nameValue[0])
                                    {
                                        found = true;
                                        TagAttribute eventAttribute = new TagAttribute();
                                        eventAttribute.Name = nameValue[0];
                                        eventAttribute.Value = val;
                                        tag.EventsAtts.Add(eventAttribute);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else // The tag has no properties
            {
                // A bare tag such as "<br>" or "<br/>" becomes "br".
                tag.TagName = openTag.Trim(new char[] { '<', '>', '/' });
            }
            // SelfClose comes from the tag name alone, not from whether the string ends in "/>".
            tag.SelfClose = SelfCloseTag(tag.TagName);
            if (!tag.SelfClose)
            {
                // LastIndexOf finds the final closing tag of this name, so nested elements with
                // the same name stay inside InnerText. For "<div id='a'>hi</div>", epos is 12 and
                // lpos is 14, giving "hi". When no closing tag is found, InnerText keeps its
                // default "".
                int lpos = tagString.LastIndexOf("</" + tag.TagName + ">");
                if (lpos > -1)
                {
                    tag.InnerText = tagString.Substring(epos, lpos-epos);
                }
            }        
            return tag;
        }

        /// <summary>
        /// Maps a tag name to its attribute list with a case-sensitive switch, so "TABLE" gets
        /// GeneralTagProperties. The returned array is the field itself, not a copy, so a caller
        /// that writes into it changes the list for later parses on this instance.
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
        /// missing or unquoted. The check propertyStart &gt; 0 depends on openTag starting with '&lt;',
        /// so an attribute is never at index 0.
        /// </summary>
        private string PropertyString(string propertyName, string openTag)
        {
            string val = string.Empty;
            // IndexOf finds the first occurrence only, so an attribute written twice yields its
            // first value.
            int propertyStart = openTag.IndexOf(propertyName);
            if (propertyStart > 0)
            {
                // valueStart skips the name and the opening quote. For ' style="a"' with
                // propertyStart 1, valueStart is 1 + 6 + 1 = 8, which points at 'a'.
                int valueStart = propertyStart + propertyName.Length + 1;
                // If the closing quote is missing, IndexOf returns -1, valueLength turns negative
                // and Substring throws, which the catch turns into "". A value start past the end
                // of openTag, as in a tag ending in "style=", is handled the same way.
                try{
                        // The character just before valueStart must be a quote; an unquoted value
                        // such as style=x leaves val as "".
                        if (openTag.Substring(valueStart-1, 1) == "'")
                        {
                            int valueEnd = openTag.IndexOf("'", valueStart);
                            int valueLength = valueEnd - valueStart;
                            val = openTag.Substring(valueStart, valueLength);

                        }
                        else if (openTag.Substring(valueStart-1, 1) == "\"")
                        {
                            int valueEnd = openTag.IndexOf("\"", valueStart);
                            int valueLength = valueEnd - valueStart;
                            val = openTag.Substring(valueStart, valueLength);

                        }
                    }
                    catch (Exception)
                    {
                    val = "";
                    }
                    
            }
            return val;
        }

        /// <summary>
        /// Parses only the opening tag into an HTMLTag without checking names against any list, so
        /// every name=value token becomes a property. It sets no event attributes and no InnerText,
        /// and only style gets special handling for spaces inside its value.
        /// </summary>
        public HTMLTag ReadTagPropertyString(string tagString)
        {
            HTMLTag tag = new HTMLTag();
            tag.Property = new List<TagProperty>();
            string style = "";
            int epos = tagString.IndexOf(">") + 1;
            // openTag starts after the '<' and keeps the '>'. tagString must contain '>', or epos
            // - 1 is -1 and Substring throws.
            string openTag = tagString.Substring(1, epos - 1);
            // 7 is the length of both "style='" and "style=\"", so styleSt + 7 is the first
            // character of the value. Single quotes are tried first. With no closing quote the
            // length is negative and Substring throws, since nothing here catches it.
            int styleSt = openTag.IndexOf("style='");
            if (styleSt > -1)
            {
                style = openTag.Substring(styleSt + 7, openTag.IndexOf("'", styleSt + 7) - (styleSt + 7));
            }
            else
            {
                styleSt = openTag.IndexOf("style=\"");
                if (styleSt > -1)
                {
                    style = openTag.Substring(styleSt + 7, openTag.IndexOf("\"", styleSt + 7) - (styleSt + 7));
                }
            }
            int spos = openTag.IndexOf(" "); 
            if (spos > 0)
            {
                // Because openTag already lacks '<', the name starts at index 0; for "p
                // class='x'>" spos is 1 and the name is "p".
                tag.TagName = openTag.Substring(0, spos).Trim( new char[] { ' '});
                string attributeText = openTag.Substring(spos + 1);
                // A trailing '/' from a form like "<img src='a' />" stays behind as its own token,
                // which the loop skips because it has no '='.
                attributeText = attributeText.Replace(">", "");
                if (style != "")
                {
                    attributeText = attributeText.Replace(style, "");
                }

                attributeText = attributeText.Trim(new char[] { ' ' });
                string[] tokens = attributeText.Split(' ');
                for (int i = 0; i < tokens.Length; i++)
                {
                    string[] nameValue = tokens[i].Split(new char[] { '=' }, 2);
                    if (nameValue.Length < 2)
                    {
                        continue;
                    }
                    // All single and double quotes are removed, including any inside the value, so
                    // title="it's" gives its.
                    string val = nameValue[1].Replace("'", "");
                    val = val.Replace("\"", "");
                    TagProperty property = new TagProperty();
                    property.Name = nameValue[0];
                    // After the Replace above, the style token reads style='' or style="", so the
                    // value captured earlier is used instead.
                    if (nameValue[0] == "style")
                    {
                        property.Value = style;
                    }
                    else
                    {
                        property.Value = val;
                    }
                    tag.Property.Add(property);
                }
            }
            else // The tag has no properties
            {
                // Here openTag still ends with '>', which this trim removes along with any '/'.
                tag.TagName = openTag.Trim(new char[] { '<', '>', '/' });
            }
            tag.SelfClose = SelfCloseTag(tag.TagName);
            return tag;
        }

        /// <summary>
        /// Compares the lower-cased name with seven void elements, so "IMG" and "img" both count as
        /// self-closing. Any other name, including "", returns false.
        /// </summary>
        public bool SelfCloseTag(string tagname)
        {
            bool selfClose = false;
            string[] selfClosingTags = { "img", "br", "hr", "input", "param", "link", "meta" };
            foreach(string selftag in selfClosingTags)
            {
                if (tagname.ToLower() == selftag)
                {
                    selfClose = true;
                    break;
                }
            }
            return selfClose;
        }
        /// <summary>
        /// Updates the Value of the first attribute whose Name matches exactly, or appends a new
        /// one. The passed list is changed in place, and the same instance is returned.
        /// </summary>
        public List<TagAttribute> SetAttribute(List<TagAttribute> attr, string aname, string avalue)
        { 
            bool found = false;
            for(int i=0; i<attr.Count; i++)
            {
                if (attr[i].Name == aname)
                {
                    attr[i].Value = avalue;
                    found = true;
                    break;
                }
            }
            if (!found)
            {
                TagAttribute newAttribute = new TagAttribute();
                newAttribute.Name = aname;
                newAttribute.Value = avalue;
                attr.Add(newAttribute);
            }
            return attr;
        }

        /// <summary>
        /// Works like SetAttribute on a property list. When names are duplicated, only the first
        /// match is updated and later entries with that name stay unchanged.
        /// </summary>
        public List<TagProperty> SetTagProperty(List<TagProperty> stp, string pname, string nvalue)
        { 
            bool found = false;
            for(int i=0; i<stp.Count; i++)
            {
                if (stp[i].Name == pname)
                {
                    stp[i].Value = nvalue;
                    found = true;
                    break;
                }
            }
            if (!found)
            {
                TagProperty newProperty = new TagProperty();
                newProperty.Name = pname;
                newProperty.Value = nvalue;
                stp.Add(newProperty);
            }
            return stp;
        }

        /// <summary>
        /// Writes properties in list order, then event attributes, each as name="value". Entries
        /// whose Value is "" are left out, so setting a value to "" through SetTagProperty removes
        /// that attribute from the output.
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
            // Self-closing tags drop InnerText and end in " />", so TagName "img" with src "a.png"
            // gives <img src="a.png" />. Other tags always get a closing tag: a div with InnerText
            // "hi" and no properties becomes <div>hi</div>.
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
        /// Reads the style elements of a head block into StyleBlocks. After whitespace is trimmed,
        /// the string must start with exactly "&lt;head&gt;" and end with "&lt;/head&gt;", or an
        /// empty list comes back; a head with attributes, such as &lt;head id='h'&gt;, does not
        /// match. The text is read as XML, so markup that is not well formed makes XmlReader throw
        /// an XmlException when it reaches that point.
        /// </summary>
        public List<StyleBlock> GetStyleTag(string headTag)
        {
            List<StyleBlock> cssBlocks = new List<StyleBlock>();
            
            headTag= headTag.Trim(new char[] { ' ', '\n', '\r', '\t'});
            if(headTag.StartsWith("<head>") && headTag.EndsWith("</head>") )
            {
              XmlReader reader = XmlReader.Create(new System.IO.StringReader(headTag));
              // When no style element is found, the reader reaches the end and Name is "". The
              // method then returns null, which callers must tell apart from the empty list
              // returned for a non-head string.
              reader.ReadToFollowing("style"); 
                if (reader.Name == "")
                {
                    return null;
                }

                while (reader.Name == "style")
                {

                    StyleBlock cssBlock = new StyleBlock();
                    // GetAttribute returns null when the style element has no type attribute.
                    cssBlock.type = reader.GetAttribute("type");
                    // ReadInnerXml returns the rule text between the tags and moves the reader
                    // past the end tag, so the ReadToFollowing call below searches from there. The
                    // loop ends when no further style is found and Name becomes "".
                    cssBlock.StyleNames = GetStyleNames(reader.ReadInnerXml());

                    cssBlocks.Add(cssBlock);
                    reader.ReadToFollowing("style"); // set cursor to the next style tag
                }
            }
            return cssBlocks;
        }

        /// <summary>
        /// Splits CSS text into rules at each '}', each rule at '{' into selector and body, and
        /// each body at ';' into declarations. A declaration is split at its first ':', so content:
        /// 'a:b' keeps the value 'a:b'. For "p { color: red; }" the result is one entry named p
        /// with color = red, and the blank text after the last '}' is skipped because its selector
        /// is empty.
        /// </summary>
        public List<CssStyleName> GetStyleNames(string styleText)
        {
            List<CssStyleName> styleNames = new List<CssStyleName>();
            // The test > 0 means that text with no '}', or with '}' only at index 0, gives an
            // empty list.
            if (styleText.IndexOf("}") > 0)
            {
                string[] rules = styleText.Split('}');
                foreach (string rule in rules)
                {
                    string[] selectorAndBody = rule.Split('{');
                    // Spaces, newlines and carriage returns are trimmed from the ends and tabs are
                    // removed anywhere, so "h1,\th2" becomes "h1,h2".
                    string styleName = selectorAndBody[0].Trim(new char[]{' ', '\n', '\r'});
                    styleName = styleName.Replace("\t", "");

                    if (styleName.Length > 0)
                    {
                        CssStyleName cssName = new CssStyleName();
                        cssName.Name = styleName;
                        cssName.StyleProperty = new List<TagAttribute>();

                        string[] declarations = selectorAndBody[1].Split(';');
                        foreach (string declaration in declarations)
                        {
                            int colon = declaration.IndexOf(":");
                            if (colon > -1)
                            {
                                TagAttribute attr = new TagAttribute();
                                attr.Name = declaration.Substring(0, colon).Trim();
                                attr.Value = declaration.Substring(colon + 1).Trim();
                                cssName.StyleProperty.Add(attr);
                            }
                        }
                        styleNames.Add(cssName);
                    }
                }
            }
            return styleNames;
        }
        /// <summary>
        /// Reads one style element string into one StyleBlock. Text that does not start with
        /// "&lt;style" and end with "&lt;/style&gt;" returns an empty block whose type is null. The
        /// start test allows attributes, so "&lt;style type='text/css'&gt;...&lt;/style&gt;"
        /// matches.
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
        /// Writes the block with space indents: the style tag at 4, selectors at 8 and declarations
        /// at 12, each declaration ending in ';' on its own line. A null type is written as
        /// type="", and an empty StyleNames list gives only the opening and closing tags. The rule
        /// text it produces splits back into the same entries through GetStyleNames.
        /// </summary>
        public string BuildStyleTag(StyleBlock style)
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

        /// <summary>
        /// Splits an inline style value into name/value pairs. Trimming ';' from the ends drops a
        /// final empty declaration, so "color: red; width: 5px;" yields color = red and width =
        /// 5px. Parts without ':' are skipped.
        /// </summary>
        public List<TagAttribute> getStyleAttribute(string styleText)
        {
            List<TagAttribute> styleAttributes = new List<TagAttribute>();
          
            styleText = styleText.Trim(new char[] { ' ', '\n', '\r', ';', '\t'});
            string[] declarations = styleText.Split(';');
            foreach (string declaration in declarations)
            {
                int colon = declaration.IndexOf(":");
                if (colon > -1)
                {
                    TagAttribute attr = new TagAttribute();                    
                    attr.Name = declaration.Substring(0, colon).Trim();
                    attr.Value = declaration.Substring(colon + 1).Trim();
                    styleAttributes.Add(attr);                        
                }
            }
            return styleAttributes;
        }

    }


     /// <summary>
     /// One attribute kept by a parse; BuildHtmlTagString omits it when Value is "".
     /// </summary>
     public class TagProperty
    {
        public string Name;
        public string Value;
    }

    /// <summary>
    /// TagName is stored as read, without lower-casing. SelfClose is filled by the parse methods
    /// from SelfCloseTag, while BuildHtmlTagString calls SelfCloseTag again instead of reading this
    /// field.
    /// </summary>
    public class HTMLTag
    {
        public string TagName = "";
        public List<TagProperty> Property = new List<TagProperty>();
        public List<TagAttribute> EventsAtts = new List<TagAttribute>();
        /// <summary>
        /// Only loadTagProperty fills this, with the raw markup between the opening tag and the
        /// last matching closing tag.
        /// </summary>
        public string InnerText = "";
        public bool SelfClose;
    }

    /// <summary>
    /// Used alike for event handlers, CSS declarations and the parts of an inline style.
    /// </summary>
    public class TagAttribute
    {
        public string Name;
        public string Value;
    }

    /// <summary>
    /// type holds the style element's type attribute, or null when it had none.
    /// </summary>
    public class StyleBlock
    {
        public string type;
        public List<CssStyleName> StyleNames = new List<CssStyleName>();
    }

    /// <summary>
    /// Has the same shape as StyleBlock, plus an href that defaults to "".
    /// </summary>
    public class LinkBlock
    {
        public string type;
        public string href = "";
        public List<CssStyleName> StyleNames = new List<CssStyleName>();
    }

    /// <summary>
    /// Name is the whole selector text, so "h1, h2" stays one entry. StyleProperty keeps the
    /// declarations in source order.
    /// </summary>
    public class CssStyleName
    {
       public string Name;
       public List<TagAttribute> StyleProperty = new List<TagAttribute>();
    }
    
}
