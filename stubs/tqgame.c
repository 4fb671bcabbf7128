/* Stand-in game (the game itself can't be had): maps the sections of a stand-in Titan Quest.exe at
 * ImageBase + their RVA, as Windows would load them, names itself "Titan Quest" and waits until it
 * is killed. It prints "ready" once the sections are in place.
 * Build: gcc -o tqgame tqgame.c    Run: tqgame "<folder>/Titan Quest.exe" */
#define _GNU_SOURCE
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <sys/prctl.h>
#include <unistd.h>

static uint32_t Field(const unsigned char *data, long at, int size)
{
    uint32_t value = 0;
    for (int i = size - 1; i >= 0; i--) value = value << 8 | data[at + i];
    return value;
}

int main(int argc, char **argv)
{
    FILE *file;
    long length;
    unsigned char *data;

    if (argc < 2 || (file = fopen(argv[1], "rb")) == NULL) {
        fprintf(stderr, "usage: tqgame <Titan Quest.exe>\n");
        return 1;
    }
    fseek(file, 0, SEEK_END);
    length = ftell(file);
    rewind(file);
    data = malloc(length);
    if (data == NULL || fread(data, 1, length, file) != (size_t)length) return 1;
    fclose(file);

    long pe = Field(data, 0x3C, 4);
    uint32_t image_base = Field(data, pe + 24 + 28, 4);
    long section = pe + 24 + Field(data, pe + 20, 2);
    for (uint32_t n = Field(data, pe + 6, 2); n > 0; n--, section += 40) {
        uint32_t size = Field(data, section + 8, 4), rva = Field(data, section + 12, 4);
        uint32_t raw_size = Field(data, section + 16, 4), raw = Field(data, section + 20, 4);
        uintptr_t page = (image_base + rva) & ~(uintptr_t)0xFFF;
        size_t span = image_base + rva - page + (size > raw_size ? size : raw_size);
        if (mmap((void *)page, span, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_FIXED_NOREPLACE, -1, 0) != (void *)page) {
            perror("mmap");
            return 1;
        }
        memcpy((void *)(uintptr_t)(image_base + rva), data + raw, raw_size);
    }
    prctl(PR_SET_NAME, "Titan Quest");
    prctl(PR_SET_PTRACER, PR_SET_PTRACER_ANY);
    printf("ready\n");
    fflush(stdout);
    for (;;) pause();
}
