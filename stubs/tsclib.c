/* Stand-in for the TSC label printer's driver DLL (tsclib.dll), which _MYLABLE_PRINT calls. The
 * driver turns each call into a TSPL command for the printer on the open port; this stand-in
 * writes those commands into a text file named after the port (openport's printer name) in the
 * current folder, so a label's content can be read there. Built as libtsclib.so. */
#include <stdio.h>

static FILE *port;

static void put(const char *text)
{
    if (port) {
        fputs(text, port);
        fputs("\r\n", port);
    }
}

void openport(const char *printer)
{
    if (port)
        fclose(port);
    port = fopen(printer, "a");
}

void closeport(void)
{
    if (port)
        fclose(port);
    port = NULL;
}

void sendcommand(const char *command)
{
    put(command);
}

void setup(const char *width, const char *height, const char *speed, const char *density,
           const char *sensor, const char *vertical, const char *offset)
{
    if (!port)
        return;
    fprintf(port, "SIZE %s mm, %s mm\r\n", width, height);
    /* sensor 0 is the gap sensor, 1 the black mark */
    fprintf(port, "%s %s mm, %s mm\r\n", sensor[0] == '1' ? "BLINE" : "GAP", vertical, offset);
    fprintf(port, "SPEED %s\r\nDENSITY %s\r\nDIRECTION 0\r\n", speed, density);
}

void clearbuffer(void)
{
    put("CLS");
}

void windowsfont(int x, int y, int height, int rotation, int style, int underline,
                 const char *face, const char *content)
{
    (void)style; (void)underline;
    if (port)
        fprintf(port, "TEXT %d,%d,\"%s\",%d,%d,%d,\"%s\"\r\n", x, y, face, rotation, height, height, content);
}

void printerfont(const char *x, const char *y, const char *font, const char *rotation,
                 const char *xmul, const char *ymul, const char *content)
{
    if (port)
        fprintf(port, "TEXT %s,%s,\"%s\",%s,%s,%s,\"%s\"\r\n", x, y, font, rotation, xmul, ymul, content);
}

void barcode(const char *x, const char *y, const char *type, const char *height, const char *readable,
             const char *rotation, const char *narrow, const char *wide, const char *code)
{
    if (port)
        fprintf(port, "BARCODE %s,%s,\"%s\",%s,%s,%s,%s,%s,\"%s\"\r\n", x, y, type, height, readable,
                rotation, narrow, wide, code);
}

void printlabel(const char *sets, const char *copies)
{
    if (port)
        fprintf(port, "PRINT %s,%s\r\n", sets, copies);
}

void formfeed(void)
{
    put("FORMFEED");
}

void nobackfeed(void)
{
    put("SET BACK OFF");
}
