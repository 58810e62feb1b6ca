/* STAND-IN for Windows' gdi32.dll: BitBlt, through which cListbox and ctextbox copy their own
 * painting. There is no Windows device context here, so it copies nothing and returns 0. */
int BitBlt(void *dest, int x, int y, int width, int height, void *src, int xsrc, int ysrc,
           int rop) { return 0; }
