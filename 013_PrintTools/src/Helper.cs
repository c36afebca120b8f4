/*
 * Converts HTML and PDF bytes into PDF or JPEG output with Aspose.Pdf, TuesPechkin and
 * System.Drawing. Each conversion is a static method that returns a byte array, and paired
 * overloads write the same bytes to a file path. HTML is loaded by Aspose into an in-memory PDF,
 * and the JPEG methods then render the first page of that PDF at 300 DPI; the page-size variant
 * crops the rendered image to the page's top-left area. Other paths lay HTML out with a
 * TuesPechkin converter or as a fragment on a blank Aspose page, resize the first page of a PDF,
 * and merge several PDFs, optionally placing several pages on each sheet. The static methods share
 * no state, and each call builds its own streams and documents.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Drawing;
using RestSharp;
using Aspose.Pdf;
using Aspose.Pdf.Devices;
using TuesPechkin;
using System.Drawing.Printing;

namespace PrintTools
{
    /// <summary>
    /// Static conversion entry points. PageSize arguments are Aspose.Pdf page sizes measured in
    /// points, and the only instance member is the string field at the end.
    /// </summary>
    public class Helper
    {
        /// <summary>
        /// Renders page 1 of the PDF, crops it to pageSize and writes the JPEG to outputPath.
        /// FileMode.Create replaces any existing file, and the file is opened before conversion
        /// starts.
        /// </summary>
        public static void PDFtoJPG(Byte[] pdf, PageSize pageSize, string outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = PDFtoJPG(pdf, pageSize);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Writes the full first page rendered at 300 DPI, with no cropping.
        /// </summary>
        public static void PDFtoJPG(Byte[] pdf, String outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = PDFtoJPG(pdf);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Renders only the first page at 300 DPI with JPEG quality 100, so a multi-page PDF yields
        /// one image of its first page. Aspose page indexes start at 1, which is why Pages[1] is
        /// used.
        /// </summary>
        public static Byte[] PDFtoJPG(Byte[] pdf)
        {

            using (MemoryStream memoryStreamInput = new MemoryStream(pdf))
            {
                using (Aspose.Pdf.Document document = new Aspose.Pdf.Document(memoryStreamInput))
                {
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        // The 300 DPI set here must match the 300 factor in CutImage, or the crop
                        // size computed there will not line up with this image.
                        JpegDevice jpegDevice = new JpegDevice(new Aspose.Pdf.Devices.Resolution(300), 100);
                        jpegDevice.RenderingOptions = new RenderingOptions
                        {
                            SystemFontsNativeRendering = true,
                            UseNewImagingEngine = true,
                            BarcodeOptimization = true,
                            InterpolationHighQuality = true
                        };
                        jpegDevice.Process(document.Pages[1], memoryStreamOutput);
                        Byte[] result = memoryStreamOutput.ToArray();
                        return result;
                    }
                }
            }
        }

        /// <summary>
        /// Crops the rendered first page to pageSize. CutImage returns null when the page size in
        /// pixels is larger than the rendered image, and that null is returned here unchanged.
        /// </summary>
        public static Byte[] PDFtoJPG(Byte[] pdf, PageSize pageSize)
        {
            return CutImage(new MemoryStream(PDFtoJPG(pdf)), pageSize);
        }

        /// <summary>
        /// Lays the HTML out at pageSize, renders its first page to JPEG and writes it to
        /// outputPath, replacing any existing file.
        /// </summary>
        public static void HTMLtoJPG(Byte[] html, PageSize pageSize, string outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = HTMLtoJPG(html, pageSize);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Loads the HTML with screen media styles and zero left and top margins at Aspose's
        /// default page size, then saves it as a PDF in memory. That PDF's first page is rendered
        /// through PDFtoJPG, so content that flows past the first page is not in the image.
        /// </summary>
        public static Byte[] HTMLtoJPG(Byte[] source)
        {
            using (MemoryStream memoryStreamInput = new MemoryStream(source))
            {
                Aspose.Pdf.HtmlLoadOptions htmlLoadOption = new Aspose.Pdf.HtmlLoadOptions
                {
                    HtmlMediaType = HtmlMediaType.Screen,
                    PageInfo = new Aspose.Pdf.PageInfo
                    {
                        Margin = new Aspose.Pdf.MarginInfo
                        {
                            Left = 0,
                            Top = 0
                        }
                    }
                };
                using (Aspose.Pdf.Document document = new Aspose.Pdf.Document(memoryStreamInput, htmlLoadOption))
                {
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        document.Save(memoryStreamOutput);
                        Byte[] result = PDFtoJPG(memoryStreamOutput.ToArray());
                        return result;
                    }
                }
            }
        }

        /// <summary>
        /// Uses the same load options and steps as HTMLtoJPG(Byte[]), so both return the same kind
        /// of image for the same input.
        /// </summary>
        public static Byte[] HTMLtoJPGScreen(Byte[] source)
        {
            using (MemoryStream memoryStreamInput = new MemoryStream(source))
            {
                Aspose.Pdf.HtmlLoadOptions htmlLoadOption = new Aspose.Pdf.HtmlLoadOptions
                {
                    HtmlMediaType = HtmlMediaType.Screen,
                    PageInfo = new Aspose.Pdf.PageInfo
                    {
                        Margin = new Aspose.Pdf.MarginInfo
                        {
                            Left = 0,
                            Top = 0
                        }
                    }
                };
                using (Aspose.Pdf.Document document = new Aspose.Pdf.Document(memoryStreamInput, htmlLoadOption))
                {
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        document.Save(memoryStreamOutput);
                        Byte[] result = PDFtoJPG(memoryStreamOutput.ToArray());
                        return result;
                    }
                }
            }
        }

        /// <summary>
        /// The layout page here takes pageSize's width and height, so the image is that page
        /// rendered at 300 DPI rather than cropped afterwards. Only the first page is returned.
        /// </summary>
        public static Byte[] HTMLtoJPG(Byte[] source, PageSize pageSize)
        {
            using (MemoryStream memoryStreamInput = new MemoryStream(source))
            {
                Aspose.Pdf.HtmlLoadOptions htmlLoadOption = new Aspose.Pdf.HtmlLoadOptions
                {
                    HtmlMediaType = HtmlMediaType.Screen,
                    PageInfo = new Aspose.Pdf.PageInfo
                    {
                        Height = pageSize.Height,
                        Width = pageSize.Width,
                        Margin = new Aspose.Pdf.MarginInfo
                        {
                            Left = 0,
                            Top = 0
                        }
                    }
                };
                using (Aspose.Pdf.Document document = new Aspose.Pdf.Document(memoryStreamInput, htmlLoadOption))
                {
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        document.Save(memoryStreamOutput);
                        Byte[] result = PDFtoJPG(memoryStreamOutput.ToArray());
                        return result;
                    }
                }
            }
        }

        /// <summary>
        /// Writes the PDF from the float overload, passing pageSize's width and height in points.
        /// </summary>
        public static void HTMLtoPDF(Byte[] source, PageSize pageSize, String outputPath)
        {
            HTMLtoPDF(source, pageSize.Width, pageSize.Height, outputPath);
        }

        /// <summary>
        /// Returns the PDF bytes from the float overload, using pageSize's dimensions.
        /// </summary>
        public static byte[] HTMLtoPDF(Byte[] source, PageSize pageSize)
        {
            return HTMLtoPDF(source, pageSize.Width, pageSize.Height);
        }

        /// <summary>
        /// outputPath is opened with FileMode.Create before converting, so an existing file is
        /// replaced even if conversion then throws.
        /// </summary>
        public static void HTMLtoPDF(Byte[] source, float width, float height, String outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = HTMLtoPDF(source, width, height) ;
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Converts HTML with TuesPechkin instead of Aspose. JavaScript, print media styles and
        /// intelligent shrinking are off, all margins are zero, and the paper size comes from the
        /// PaperKind by cast. The toolset is created on each call and unloaded in finally, so every
        /// call loads and releases the converter again, also when Convert throws.
        /// </summary>
        public static Byte[] HTMLtoPDFPechkin(Byte[] source, PaperKind pageSize)
        {
            var toolset = new RemotingToolset<PdfToolset>(
            new WinAnyCPUEmbeddedDeployment(
                new TempFolderDeployment()));

            try
            {
                var converter = new ThreadSafeConverter(toolset);

                var doc = new HtmlToPdfDocument
                {
                    Objects = {
                    new ObjectSettings
                    {
                        // RawData passes the HTML bytes as they are, with no encoding conversion
                        // here.
                        RawData = source,
                        WebSettings = {
                            EnableJavascript = false,
                            PrintMediaType = false,
                            EnableIntelligentShrinking = false
                        }
                    }
                },
                    GlobalSettings =
                    {
                        Margins = new MarginSettings{
                            All = 0
                        },
                        PageOffset = 0,
                        DPI = 203,
                        PaperSize = (PechkinPaperSize)pageSize
                    }
                };

                // Convert returns the whole PDF as bytes. The return inside try still runs the
                // finally block before leaving.
                var data = converter.Convert(doc);

                return data;
            }
            finally
            {
                // Clean up stuff, for 'tidiness'
                toolset.Unload();
            }
        }

        /// <summary>
        /// Writes the TuesPechkin result to outputPath, replacing any existing file.
        /// </summary>
        public static void HTMLtoPDFPechkin(Byte[] source, PaperKind pageSize, String outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = HTMLtoPDFPechkin(source, pageSize);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Aspose path with print media styles, zero left and top margins, and DFKai-SB as the
        /// default text font. Right and bottom margins keep Aspose's defaults. Width and height are
        /// in points at 72 per inch, so 288 by 432 gives a 4 by 6 inch page.
        /// </summary>
        public static Byte[] HTMLtoPDF(Byte[] source, float width, float height)
        {
            using (MemoryStream memoryStreamInput = new MemoryStream(source))
            {
                Aspose.Pdf.HtmlLoadOptions htmlLoadOption = new HtmlLoadOptions
                {
                    PageInfo = new PageInfo
                    {
                        Margin = new MarginInfo
                        {
                            Left = 0,
                            Top = 0
                        },
                        Height = height,
                        Width = width,
                        DefaultTextState = new Aspose.Pdf.Text.TextState("DFKai-SB")
                     },
                    HtmlMediaType = HtmlMediaType.Print
                };
                using (Aspose.Pdf.Document document = new Aspose.Pdf.Document(memoryStreamInput, htmlLoadOption))
                {
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        document.Save(memoryStreamOutput);
                        Byte[] result = memoryStreamOutput.ToArray();
                        return result;
                    }
                }
            }
        }

        /// <summary>
        /// Delegates to the float overload with pageSize's dimensions.
        /// </summary>
        public static void HTMLtoPDF2(Byte[] source, PageSize pageSize, String outputPath)
        {
            HTMLtoPDF2(source, pageSize.Width, pageSize.Height, outputPath);
            return;
        }

        /// <summary>
        /// Writes the result of HTMLtoPDF2 to outputPath, replacing any existing file.
        /// </summary>
        public static void HTMLtoPDF2(Byte[] source, float width, float height, String outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = HTMLtoPDF2(source, width, height);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        public static Byte[] HTMLtoPDF2(Byte[] source, PageSize pageSize)
        {
            return HTMLtoPDF2(source, pageSize.Width, pageSize.Height);
        }

        /// <summary>
        /// Places the whole HTML as one HtmlFragment on a single page that is sized by hand, with
        /// all four margins zero. HTMLtoPDF instead lets the HTML loader lay out the pages and
        /// leaves the right and bottom margins at their defaults. Fragment text uses the DFKai-SB
        /// font, which FindFont must be able to locate.
        /// </summary>
        public static Byte[] HTMLtoPDF2(Byte[] source, float width, float height)
        {
            // The bytes are decoded as UTF-8, so input in another encoding decodes to the wrong
            // characters.
            string sourceString = Encoding.UTF8.GetString(source);
            // create empty PDF
            Document pdfDocument = new Document();
            // create empty page (item paper size)
            Aspose.Pdf.Page page = pdfDocument.Pages.Add();
            // Height and width are in points, as in the other overloads.
            page.PageInfo.Height = height;
            page.PageInfo.Width = width;
            page.PageInfo.Margin.Top = 0;
            page.PageInfo.Margin.Left = 0;
            page.PageInfo.Margin.Right = 0;
            page.PageInfo.Margin.Bottom = 0;
            HtmlFragment hf = new HtmlFragment(sourceString);
            hf.TextState = new Aspose.Pdf.Text.TextState { Font = Aspose.Pdf.Text.FontRepository.FindFont("DFKai-SB") };
            page.Paragraphs.Add(hf);
            using (MemoryStream memoryStreamOutput = new MemoryStream())
            {
                pdfDocument.Save(memoryStreamOutput);
                Byte[] result = memoryStreamOutput.ToArray();
                return result;
            }
        }

        /// <summary>
        /// Writes the resized PDF to outputPath, replacing any existing file.
        /// </summary>
        public static void CutPDF(Byte[] source, PageSize pageSize, String outputPath)
        {
            using (FileStream fs = new FileStream(outputPath, FileMode.Create))
            {
                Byte[] file = CutPDF(source, pageSize);
                fs.Write(file, 0, file.Length);
                fs.Close();
            }
        }

        /// <summary>
        /// Changes the first page's size to pageSize while keeping its content anchored at the
        /// top-left corner, so a smaller size takes area away from the right and bottom. Pages
        /// after the first keep their size because ProcessPages lists only page 1.
        /// </summary>
        public static Byte[] CutPDF(Byte[] source, PageSize pageSize)
        {
            Aspose.Pdf.Facades.PdfPageEditor pageEditor = new Aspose.Pdf.Facades.PdfPageEditor();
            using (MemoryStream memoryStreamInput = new MemoryStream(source))
            {
                pageEditor.BindPdf(memoryStreamInput);
                // Page numbers here start at 1.
                pageEditor.ProcessPages = new int[] { 1 };
                pageEditor.PageSize = new Aspose.Pdf.PageSize(pageSize.Width, pageSize.Height);
                pageEditor.VerticalAlignmentType = VerticalAlignment.Top;
                pageEditor.HorizontalAlignment = HorizontalAlignment.Left;
                using (MemoryStream memoryStreamOutput = new MemoryStream())
                {
                    pageEditor.Save(memoryStreamOutput);
                    Byte[] result = memoryStreamOutput.ToArray();
                    return result;
                }
            }
        }

        /// <summary>
        /// Merges every page of every input, in list order, into one document. For A4, A4直印, 大 and
        /// 強制A4 the pages are then laid out two across and two down on each A4 sheet. For example,
        /// nine A6 labels give three sheets, and the last sheet holds one label. A5 and A4A5 put two
        /// pages on each A5 or A4 sheet. A6, A6直印, 小 and 由小到大A5 return the merged pages
        /// unchanged, and any other size returns null. An empty list still yields a document with no pages for
        /// A6.
        /// </summary>
        public static Byte[] CombinePDF(List<Byte[]> source, Core.紙張尺寸 size)
        {
            // The destination document starts with no pages, and each input's pages are appended
            // to it.
            Document doc = new Document();

            foreach (Byte[] file in source)
            {
                // Each input must be a readable PDF. Its pages are appended in list order and keep
                // their own order.
                Document doc2 = new Document(new MemoryStream(file));
                doc.Pages.Add(doc2.Pages);
            }
            switch (size)
            {
                case Core.紙張尺寸.A4:
                case Core.紙張尺寸.A4直印:
                case Core.紙張尺寸.大:
                case Core.紙張尺寸.強制A4:
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    using (MemoryStream memoryStreamNUp = new MemoryStream())
                    {
                        // The merged document is saved first because MakeNUp works on streams, not
                        // on the Document object.
                        doc.Save(memoryStreamOutput);
                        Aspose.Pdf.Facades.PdfFileEditor pdfFileEditor = new Aspose.Pdf.Facades.PdfFileEditor();
                        // Two columns and two rows fit on each A4 output sheet, so each sheet
                        // holds up to four input pages.
                        pdfFileEditor.MakeNUp(memoryStreamOutput, memoryStreamNUp, 2, 2, PageSize.A4);
                        Byte[] result = memoryStreamNUp.ToArray();
                        return result;
                    }
                case Core.紙張尺寸.A5:
                case Core.紙張尺寸.A4A5:
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    using (MemoryStream memoryStreamNUp = new MemoryStream())
                    {
                        doc.Save(memoryStreamOutput);
                        // Two pages on each sheet, one above the other: A6 labels on A5, A5 pages on A4.
                        new Aspose.Pdf.Facades.PdfFileEditor().MakeNUp(memoryStreamOutput, memoryStreamNUp, 1, 2, size == Core.紙張尺寸.A5 ? PageSize.A5 : PageSize.A4);
                        return memoryStreamNUp.ToArray();
                    }
                case Core.紙張尺寸.A6:
                case Core.紙張尺寸.A6直印:
                case Core.紙張尺寸.小:
                case Core.紙張尺寸.由小到大A5:
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        // The merged pages are returned at their own sizes, without being placed
                        // on larger sheets.
                        doc.Save(memoryStreamOutput);
                        Byte[] result = memoryStreamOutput.ToArray();
                        return result;
                    }
                default:
                    break;
            }
            // Reached only for sizes the switch does not list, because every listed case returns.
            return null;
        }


        /// <summary>
        /// Crops the top-left region of a JPEG rendered at 300 DPI to pageSize, converting points
        /// to pixels as points / 72 * 300. For a 288 by 432 point page, 288 / 72 * 300 = 1200 and
        /// 432 / 72 * 300 = 1800, so a 1200 by 1800 pixel region is kept. Returns null if either
        /// size exceeds the image.
        /// </summary>
        private static Byte[] CutImage(MemoryStream image, PageSize pageSize)
        {
            Bitmap Img = new Bitmap(image);
            // The int cast truncates, so 100 points gives 416.67 and becomes 416 pixels.
            int AcquireX = (int)((pageSize.Width / 72) * 300);// 寬度
            int AcquireY = (int)((pageSize.Height / 72) * 300);// 高度

            // Both dimensions must fit inside the rendered image. A page larger than the render
            // returns null rather than being padded.
            if (AcquireX <= Img.Width && AcquireY <= Img.Height)
            {
                //取出的圖片大小
                Bitmap Image = new Bitmap(AcquireX, AcquireY);

                System.Drawing.Rectangle DestRect = new System.Drawing.Rectangle(0, 0, AcquireX, AcquireY);//以左上角座標(0,0)設定取出圖片大小
                System.Drawing.Rectangle SrcRect = new System.Drawing.Rectangle(0, 0, AcquireX, AcquireY);//設定由原始圖片(0,0)的地方開始取出區塊圖片  
                // The source and destination rectangles are the same size, so pixels are copied
                // one to one without scaling.
                Graphics.FromImage(Image).DrawImage(Img, DestRect, SrcRect, GraphicsUnit.Pixel);
                System.Drawing.Imaging.ImageFormat ImgType = System.Drawing.Imaging.ImageFormat.Jpeg;
                using (MemoryStream memoryStreamOutput = new MemoryStream())
                {
                    Image.Save(memoryStreamOutput, ImgType);
                    // MemoryStream.ToArray still returns the written bytes after Close, so closing
                    // first does not lose the data.
                    memoryStreamOutput.Close();
                    Byte[] result = memoryStreamOutput.ToArray();
                    return result;
                }

            }
            return null;
        }

        /// <summary>
        /// Copies a getX by getY block that starts at (beginX, beginY) into a new JPEG. The first
        /// check requires each start offset to be smaller than the block size. The second requires
        /// the block to end inside the image: for beginX 100 and getX 500 the image must be at
        /// least 600 pixels wide. If either check fails, the method returns null.
        /// </summary>
        private static Byte[] CutImage(MemoryStream image, int beginX, int beginY, int getX, int getY)
        {
            if (beginX < getX && beginY < getY)
            {
                // Passing false turns off colour management when the image is loaded.
                Bitmap Img = new Bitmap(image, false);
                if (beginX + getX <= Img.Width && beginY + getY <= Img.Height)
                {
                    //取出的圖片大小
                    Bitmap Image = new Bitmap(getX, getY);

                    System.Drawing.Rectangle DestRect = new System.Drawing.Rectangle(0, 0, getX, getY);//以左上角座標(0,0)設定取出圖片大小
                    System.Drawing.Rectangle SrcRect = new System.Drawing.Rectangle(beginX, beginY, getX, getY);//設定由原始圖片(beginX,beginY)的地方開始取出區塊圖片    
                    Graphics.FromImage(Image).DrawImage(Img, DestRect, SrcRect, GraphicsUnit.Pixel);
                    System.Drawing.Imaging.ImageFormat ImgType = System.Drawing.Imaging.ImageFormat.Jpeg;
                    using (MemoryStream memoryStreamOutput = new MemoryStream())
                    {
                        Image.Save(memoryStreamOutput, ImgType);
                        memoryStreamOutput.Close();
                        Byte[] result = memoryStreamOutput.ToArray();
                        return result;
                    }
                }
            }
            return null;
        }

        private String trash = "2Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@62Xz*XWNioWUL%F^bB8@6";
    }

    /// <summary>
    /// Members are numbered from 1, so the default value 0 matches no named member.
    /// </summary>
    public enum 達康門市Enum
    {
        TOK = 1,
        TFM = 2,
        THL = 3,
    }
}
