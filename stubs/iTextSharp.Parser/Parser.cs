// Stand-in for iTextSharp.text.pdf.parser (iTextSharp 5): PdfTextExtractor.GetTextFromPage with a
// LocationTextExtractionStrategy, optionally behind a FilteredTextRenderListener with a RegionTextRenderFilter.
// The page is copied out of the iTextSharp PdfReader into a one-page PDF and its letters are read with PdfPig;
// a letter counts when its start point lies in the region; lines are ordered top to bottom, left to right.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using iTextSharp.text;
using iTextSharp.text.pdf;
using UglyToad.PdfPig;
using UglyToad.PdfPig.Content;

namespace iTextSharp.text.pdf.parser
{
    public interface ITextExtractionStrategy
    {
        string GetResultantText(IEnumerable<Letter> letters);
    }

    public abstract class RenderFilter
    {
        public abstract bool AllowText(Letter letter);
    }

    public class RegionTextRenderFilter : RenderFilter
    {
        private readonly Rectangle region;
        public RegionTextRenderFilter(Rectangle filterRect) { region = filterRect; }
        public override bool AllowText(Letter letter)
        {
            var p = letter.StartBaseLine;
            return p.X >= region.Left && p.X <= region.Right && p.Y >= region.Bottom && p.Y <= region.Top;
        }
    }

    public class LocationTextExtractionStrategy : ITextExtractionStrategy
    {
        public virtual string GetResultantText(IEnumerable<Letter> letters)
        {
            var sb = new StringBuilder();
            var lines = letters.Where(l => !string.IsNullOrEmpty(l.Value))
                .GroupBy(l => Math.Round(l.StartBaseLine.Y / 2.0))
                .OrderByDescending(g => g.Key);
            foreach (var line in lines)
            {
                if (sb.Length > 0) sb.Append('\n');
                Letter prev = null;
                foreach (var l in line.OrderBy(x => x.StartBaseLine.X))
                {
                    if (prev != null && l.StartBaseLine.X - prev.EndBaseLine.X > Math.Max(1.0, prev.Width * 0.3) && l.Value != " ")
                        sb.Append(' ');
                    sb.Append(l.Value);
                    prev = l;
                }
            }
            return sb.ToString();
        }
    }

    /// <summary>
    /// In this stub the class only inherits the location-sorted output, whereas iTextSharp's
    /// SimpleTextExtractionStrategy keeps the order of the content stream.
    /// </summary>
    public class SimpleTextExtractionStrategy : LocationTextExtractionStrategy { }

    public class FilteredTextRenderListener : LocationTextExtractionStrategy
    {
        private readonly ITextExtractionStrategy deleg;
        private readonly RenderFilter[] filters;
        public FilteredTextRenderListener(ITextExtractionStrategy deleg, params RenderFilter[] filters)
        {
            this.deleg = deleg;
            this.filters = filters ?? new RenderFilter[0];
        }
        public override string GetResultantText(IEnumerable<Letter> letters)
        {
            return deleg.GetResultantText(letters.Where(l => filters.All(f => f.AllowText(l))));
        }
    }

    public static class PdfTextExtractor
    {
        public static string GetTextFromPage(PdfReader reader, int pageNumber)
        {
            return GetTextFromPage(reader, pageNumber, new LocationTextExtractionStrategy());
        }

        public static string GetTextFromPage(PdfReader reader, int pageNumber, ITextExtractionStrategy strategy)
        {
            byte[] onePage;
            using (var ms = new MemoryStream())
            {
                var doc = new Document(reader.GetPageSizeWithRotation(pageNumber));
                var copy = new PdfCopy(doc, ms);
                doc.Open();
                copy.AddPage(copy.GetImportedPage(reader, pageNumber));
                doc.Close();
                onePage = ms.ToArray();
            }
            using (var pdf = UglyToad.PdfPig.PdfDocument.Open(onePage))
            {
                return strategy.GetResultantText(pdf.GetPage(1).Letters);
            }
        }
    }
}
