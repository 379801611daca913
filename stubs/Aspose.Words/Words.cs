// Stand-in for the Aspose.Words library (paid, not to be used here): only the members 009_ConsoleApp1's
// Module1 calls. The work is done for real on the .docx package with DocumentFormat.OpenXml: the text is
// each paragraph's text followed by a paragraph mark "\r"; Replace finds plain text (ignoring case, as the
// library does) across runs and paragraph marks, and a "\r" in the replacement starts a new paragraph; the
// replacement takes the formatting of the first run it replaces. Save writes the package under the name
// given. License accepts no licence.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Aspose.Words.Replacing;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    public class License
    {
        public void SetLicense(Stream stream) =>
            throw new InvalidOperationException("The licence is not valid: this stand-in accepts none.");
    }

    public class Document
    {
        private readonly WordprocessingDocument _package;

        public Document(string fileName)
        {
            var stream = new MemoryStream();
            using (var file = File.OpenRead(fileName)) file.CopyTo(stream);
            _package = WordprocessingDocument.Open(stream, true);
            Range = new Range(_package.MainDocumentPart.Document.Body);
        }

        public Range Range { get; }

        public void Save(string fileName) => _package.Clone(fileName).Dispose();
    }

    public class Range
    {
        private readonly W.Body _body;

        internal Range(W.Body body) { _body = body; }

        private List<W.Paragraph> Paragraphs => _body.Descendants<W.Paragraph>().ToList();

        public string Text =>
            string.Concat(Paragraphs.Select(p => string.Concat(p.Descendants<W.Text>().Select(t => t.Text)) + "\r"));

        public int Replace(string pattern, string replacement) => Replace(pattern, replacement, new FindReplaceOptions());

        public int Replace(string pattern, string replacement, FindReplaceOptions options)
        {
            var text = Text;
            var found = new List<int>();
            for (var i = text.IndexOf(pattern, StringComparison.OrdinalIgnoreCase); i >= 0 && pattern.Length > 0;
                 i = text.IndexOf(pattern, i + pattern.Length, StringComparison.OrdinalIgnoreCase))
            {
                if (options.ReplacingCallback?.Replacing(new ReplacingArgs()) == ReplaceAction.Stop) break;
                found.Add(i);
            }
            for (var k = found.Count - 1; k >= 0; k--) ReplaceAt(found[k], pattern.Length, replacement);
            return found.Count;
        }

        // Replaces the characters [start, start + length) of Text.
        private void ReplaceAt(int start, int length, string replacement)
        {
            var paragraphs = Paragraphs;
            var slots = new List<(W.Text t, int j, W.Paragraph p)>();
            foreach (var p in paragraphs)
            {
                foreach (var t in p.Descendants<W.Text>())
                    for (var j = 0; j < t.Text.Length; j++) slots.Add((t, j, p));
                slots.Add((null, 0, p));
            }
            var first = slots[start].p;
            var cut = slots.Skip(start).Take(length).ToList();
            W.Text anchor = null;
            var at = 0;
            foreach (var g in cut.Where(x => x.t != null).GroupBy(x => x.t))
            {
                if (anchor == null) { anchor = g.Key; at = g.First().j; }
                g.Key.Text = g.Key.Text.Remove(g.First().j, g.Count());
            }
            if (anchor == null && start > 0 && slots[start - 1].t != null && slots[start - 1].p == first)
            { anchor = slots[start - 1].t; at = anchor.Text.Length; }
            if (anchor == null && start + length < slots.Count && slots[start + length].t != null)
                anchor = slots[start + length].t;

            // Each paragraph mark cut joins the next paragraph to the first.
            var index = paragraphs.IndexOf(first);
            foreach (var next in paragraphs.Skip(index + 1).Take(cut.Count(x => x.t == null)))
            {
                foreach (var child in next.ChildElements.Where(c => !(c is W.ParagraphProperties)).ToList())
                { child.Remove(); first.AppendChild(child); }
                next.Remove();
            }
            if (anchor == null)
                anchor = first.AppendChild(new W.Run()).AppendChild(new W.Text());

            var lines = replacement.Split('\r');
            var after = anchor.Text.Substring(at);
            anchor.Text = anchor.Text.Substring(0, at) + lines[0];
            anchor.Space = SpaceProcessingModeValues.Preserve;
            if (lines.Length == 1) { anchor.Text += after; return; }

            // The rest of the first paragraph after the anchor goes to the last new paragraph.
            var run = anchor.Parent;
            var top = run;
            while (top.Parent != first) top = top.Parent;
            var rest = top.ElementsAfter().ToList();
            var tail = anchor.ElementsAfter().ToList();
            var previous = (OpenXmlElement)first;
            for (var i = 1; i < lines.Length; i++)
            {
                var paragraph = new W.Paragraph();
                if (first.ParagraphProperties != null) paragraph.AppendChild(first.ParagraphProperties.CloneNode(true));
                var newRun = paragraph.AppendChild(new W.Run());
                if (run.GetFirstChild<W.RunProperties>() != null) newRun.AppendChild(run.GetFirstChild<W.RunProperties>().CloneNode(true));
                newRun.AppendChild(new W.Text(lines[i] + (i == lines.Length - 1 ? after : "")) { Space = SpaceProcessingModeValues.Preserve });
                if (i == lines.Length - 1)
                {
                    foreach (var e in tail) { e.Remove(); newRun.AppendChild(e); }
                    foreach (var e in rest) { e.Remove(); paragraph.AppendChild(e); }
                }
                previous = previous.InsertAfterSelf(paragraph);
            }
        }
    }
}

namespace Aspose.Words.Replacing
{
    public enum FindReplaceDirection { Forward }

    public enum ReplaceAction { Replace, Stop }

    public class ReplacingArgs { }

    public interface IReplacingCallback
    {
        ReplaceAction Replacing(ReplacingArgs args);
    }

    public class FindReplaceOptions
    {
        public FindReplaceDirection Direction { get; set; }
        public IReplacingCallback ReplacingCallback { get; set; }
    }
}
