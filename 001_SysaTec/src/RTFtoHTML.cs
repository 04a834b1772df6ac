using System;
using System.Collections.Generic;
using System.Globalization;
using System.Net;
using System.Text;

namespace SysaTec
{
    /// <summary>
    /// Turns the rich text of a task description or EULA into HTML: paragraphs and line breaks,
    /// bold, italic and underline; font, colour and style tables and other destinations are
    /// skipped.
    /// </summary>
    public class RTFtoHTML
    {
        public string rtf = "";

        private static readonly HashSet<string> Skipped_Destinations = new HashSet<string>(new[] { "fonttbl", "colortbl", "stylesheet", "info", "pict", "header", "footer", "generator", "listtable", "listoverridetable", "themedata", "colorschememapping", "latentstyles", "datastore", "xmlnstbl", "rsidtbl" });

        public string html
        {
            get
            {
                var Output = new StringBuilder();
                var Text = new StringBuilder();
                var States = new Stack<bool[]>();
                // Bold, italic, underline, skipped: the state of the current group.
                bool[] State = new bool[4];
                bool[] Shown = new bool[3];
                string[] Tags = { "b", "i", "u" };
                string Source = rtf ?? "";
                int Pos = 0;

                Action Flush = () =>
                {
                    if (Text.Length == 0)
                        return;
                    for (int Tag = 0; Tag < 3; Tag++)
                    {
                        if (Shown[Tag] != State[Tag])
                        {
                            Output.Append(State[Tag] ? "<" + Tags[Tag] + ">" : "</" + Tags[Tag] + ">");
                            Shown[Tag] = State[Tag];
                        }
                    }
                    Output.Append(WebUtility.HtmlEncode(Text.ToString()));
                    Text.Clear();
                };
                Action Close_Tags = () =>
                {
                    Flush();
                    for (int Tag = 2; Tag >= 0; Tag--)
                    {
                        if (Shown[Tag])
                        {
                            Output.Append("</" + Tags[Tag] + ">");
                            Shown[Tag] = false;
                        }
                    }
                };

                while (Pos < Source.Length)
                {
                    char C = Source[Pos];
                    if (C == '{')
                    {
                        States.Push((bool[])State.Clone());
                        Pos++;
                    }
                    else if (C == '}')
                    {
                        if (States.Count > 0)
                            State = States.Pop();
                        Pos++;
                    }
                    else if (C == '\\')
                    {
                        Pos++;
                        if (Pos >= Source.Length)
                            break;
                        char Next = Source[Pos];
                        if (Next == '\\' || Next == '{' || Next == '}')
                        {
                            if (!State[3])
                                Text.Append(Next);
                            Pos++;
                        }
                        else if (Next == '\'')
                        {
                            if (!State[3] && Pos + 2 < Source.Length)
                                Text.Append(Encoding.GetEncoding(1252).GetString(new[] { byte.Parse(Source.Substring(Pos + 1, 2), NumberStyles.HexNumber) }));
                            Pos += 3;
                        }
                        else if (Next == '*')
                        {
                            State[3] = true;
                            Pos++;
                        }
                        else if (char.IsLetter(Next))
                        {
                            int Start = Pos;
                            while (Pos < Source.Length && char.IsLetter(Source[Pos]))
                                Pos++;
                            string Word = Source.Substring(Start, Pos - Start);
                            int Param_Start = Pos;
                            if (Pos < Source.Length && Source[Pos] == '-')
                                Pos++;
                            while (Pos < Source.Length && char.IsDigit(Source[Pos]))
                                Pos++;
                            string Param = Source.Substring(Param_Start, Pos - Param_Start);
                            if (Pos < Source.Length && Source[Pos] == ' ')
                                Pos++;
                            bool On = Param != "0";
                            if (Skipped_Destinations.Contains(Word))
                                State[3] = true;
                            else if (State[3])
                                continue;
                            else if (Word == "b")
                            { Flush(); State[0] = On; }
                            else if (Word == "i")
                            { Flush(); State[1] = On; }
                            else if (Word == "ul")
                            { Flush(); State[2] = On; }
                            else if (Word == "ulnone")
                            { Flush(); State[2] = false; }
                            else if (Word == "plain")
                            { Flush(); State[0] = false; State[1] = false; State[2] = false; }
                            else if (Word == "par")
                            { Close_Tags(); Output.Append("<br>\r\n"); }
                            else if (Word == "line")
                            { Flush(); Output.Append("<br>"); }
                            else if (Word == "tab")
                                Text.Append('\t');
                            else if (Word == "u" && Param.Length > 0)
                            {
                                Text.Append((char)(ushort)short.Parse(Param));
                                // The character after \uN stands in for readers without Unicode.
                                if (Pos < Source.Length && Source[Pos] != '\\' && Source[Pos] != '{' && Source[Pos] != '}')
                                    Pos++;
                            }
                        }
                        else
                        {
                            Pos++;
                        }
                    }
                    else
                    {
                        if (!State[3] && C != '\r' && C != '\n')
                            Text.Append(C);
                        Pos++;
                    }
                }
                Close_Tags();
                return "<html><body>" + Output.ToString() + "</body></html>";
            }
        }
    }
}
