// Stand-in for SautinSoft.PdfMetamorphosis (RTF -> PDF converter, not served): only the members ServiziTelematici calls
// (New, PageSettings.Orientation, PageSetting.Orientations, PageSettings.Numbering.Text, RtfToPdfConvertFile).
// The RTF is read with iTextSharp.LGPLv2.Core's RTF parser into a PDF document; page numbers are written in the footer.
using System;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.rtf.parser;

namespace SautinSoft
{
    public class PdfMetamorphosis
    {
        public class PageSetting
        {
            public enum Orientations { Portrait, Landscape }

            public class PageNumbering
            {
                /// <summary>Footer text; {page} and {numpages} are replaced by the page number and the page count.</summary>
                public string Text { get; set; }
            }

            public Orientations Orientation { get; set; } = Orientations.Portrait;
            public PageNumbering Numbering { get; } = new PageNumbering();
        }

        public PageSetting PageSettings { get; } = new PageSetting();

        /// <summary>Converts the RTF file rtfPath into the PDF file pdfPath. Returns 0 on success, 1 when the input
        /// cannot be opened, 2 when the output cannot be written, 3 when the conversion fails.</summary>
        public int RtfToPdfConvertFile(string rtfPath, string pdfPath)
        {
            if (!File.Exists(rtfPath)) return 1;
            FileStream output;
            try { output = new FileStream(pdfPath, FileMode.Create, FileAccess.Write); }
            catch (Exception) { return 2; }
            try
            {
                var size = PageSettings.Orientation == PageSetting.Orientations.Landscape ? PageSize.A4.Rotate() : PageSize.A4;
                var document = new Document(size, 56, 56, 56, 56);
                var writer = PdfWriter.GetInstance(document, output);
                if (!string.IsNullOrEmpty(PageSettings.Numbering.Text))
                    writer.PageEvent = new NumberingEvents(PageSettings.Numbering.Text);
                document.Open();
                using (var input = new MemoryStream(PlainBytes(File.ReadAllBytes(rtfPath))))
                {
                    new RtfParser(document).ConvertRtfDocument(input, document);
                }
                document.Close();
                return 0;
            }
            catch (Exception)
            {
                return 3;
            }
            finally
            {
                output.Dispose();
            }
        }

        // The parser's conversion passes hex escapes (\'e0) and \uN through as text: they are turned into the bytes
        // (Latin-1) it reads as characters; a \uN beyond Latin-1 keeps its fallback character.
        private static byte[] PlainBytes(byte[] rtf)
        {
            var latin1 = Encoding.GetEncoding(28591);
            var text = latin1.GetString(rtf);
            text = Regex.Replace(text, @"\\u(-?\d+) ?(\\'[0-9a-fA-F]{2}|[^\\{}])?", m =>
            {
                var code = int.Parse(m.Groups[1].Value);
                if (code < 0) code += 65536;
                return code < 256 ? ((char)code).ToString() : m.Groups[2].Value;
            });
            text = Regex.Replace(text, @"\\'([0-9a-fA-F]{2})", m => ((char)Convert.ToInt32(m.Groups[1].Value, 16)).ToString());
            return latin1.GetBytes(text);
        }

        // Writes the numbering text at the foot of each page; the page count is filled in a template when the document closes.
        private sealed class NumberingEvents : PdfPageEventHelper
        {
            private readonly string _text;
            private PdfTemplate _total;
            private BaseFont _font;

            public NumberingEvents(string text) { _text = text; }

            public override void OnOpenDocument(PdfWriter writer, Document document)
            {
                _font = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                _total = writer.DirectContent.CreateTemplate(50, 12);
            }

            public override void OnEndPage(PdfWriter writer, Document document)
            {
                const float fontSize = 9f;
                var cb = writer.DirectContent;
                var y = document.BottomMargin / 2;
                var text = _text.Replace("{page}", writer.PageNumber.ToString());
                var at = text.IndexOf("{numpages}", StringComparison.Ordinal);
                var before = at < 0 ? text : text.Substring(0, at);
                var after = at < 0 ? "" : text.Substring(at + "{numpages}".Length);
                var width = _font.GetWidthPoint(before, fontSize) + (at < 0 ? 0 : _font.GetWidthPoint("000", fontSize)) + _font.GetWidthPoint(after, fontSize);
                var x = (document.PageSize.Width - width) / 2;
                cb.BeginText();
                cb.SetFontAndSize(_font, fontSize);
                cb.SetTextMatrix(x, y);
                cb.ShowText(before);
                cb.EndText();
                if (at < 0) return;
                var xTotal = x + _font.GetWidthPoint(before, fontSize);
                cb.AddTemplate(_total, xTotal, y);
                cb.BeginText();
                cb.SetFontAndSize(_font, fontSize);
                cb.SetTextMatrix(xTotal + _font.GetWidthPoint("000", fontSize), y);
                cb.ShowText(after);
                cb.EndText();
            }

            public override void OnCloseDocument(PdfWriter writer, Document document)
            {
                _total.BeginText();
                _total.SetFontAndSize(_font, 9f);
                _total.SetTextMatrix(0, 0);
                _total.ShowText((writer.PageNumber - 1).ToString());
                _total.EndText();
            }
        }
    }
}
