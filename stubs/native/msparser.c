/*
 * Stand-in for the native parser library behind the quasanix.msparser wrapper (loaded by Mono as
 * "msparser", file libmsparser.so). The real library can't be had; this exports only the
 * registration function the wrapper calls at start-up and the entry points of the chain the
 * program uses: open the server's configuration file (mascot.dat), get its options, read
 * SEARCH_SUBMIT_ACCEPTED_FILE_TYPES. It reads the file's real Options section.
 *
 * The configuration file is made of sections: a line holding the section name alone ("Options"),
 * then "NAME value" lines, up to a line "end". '#' starts a comment line.
 */
#include <ctype.h>
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef void (*swig_string_callback)(const char *message);

/* The managed callback that parks an exception for the wrapper to rethrow. */
static swig_string_callback application_exception_callback;

void SWIGRegisterExceptionCallbacks_msparser_wrapper(swig_string_callback application)
{
    application_exception_callback = application;
}

typedef struct ms_errors {
    int last_error; /* 0 when the file was read, else the errno of the failed read */
} ms_errors;

typedef struct ms_customproperty {
    char *search_submit_accepted_file_types; /* NULL when the Options section does not set it */
} ms_customproperty;

typedef struct ms_mascotoptions {
    ms_customproperty base;
} ms_mascotoptions;

typedef struct ms_datfile {
    ms_errors base;
    char *filename;
    ms_mascotoptions options;
} ms_datfile;

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Reads the Options section of the file into the options; keeps the last setting of a name. */
static void read_options(ms_datfile *dat)
{
    char line[65536];
    int in_options = 0;
    FILE *f = fopen(dat->filename, "r");
    if (f == NULL) {
        dat->base.last_error = errno;
        return;
    }
    while (fgets(line, sizeof line, f) != NULL) {
        char *s = trim(line);
        size_t n;
        if (*s == '\0' || *s == '#') continue;
        if (!in_options) {
            in_options = strcmp(s, "Options") == 0;
            continue;
        }
        if (strcmp(s, "end") == 0) break;
        n = strcspn(s, " \t");
        if (n == strlen("SEARCH_SUBMIT_ACCEPTED_FILE_TYPES") &&
            strncmp(s, "SEARCH_SUBMIT_ACCEPTED_FILE_TYPES", n) == 0) {
            free(dat->options.base.search_submit_accepted_file_types);
            dat->options.base.search_submit_accepted_file_types = strdup(trim(s + n));
        }
    }
    fclose(f);
}

void *CSharp_new_ms_datfile__SWIG_4(const char *filename)
{
    ms_datfile *dat = calloc(1, sizeof *dat);
    if (dat == NULL) return NULL;
    dat->filename = strdup(filename != NULL ? filename : "");
    read_options(dat);
    return dat;
}

void CSharp_delete_ms_datfile(void *p)
{
    ms_datfile *dat = p;
    if (dat == NULL) return;
    free(dat->options.base.search_submit_accepted_file_types);
    free(dat->filename);
    free(dat);
}

void *CSharp_ms_datfile_SWIGUpcast(void *p)
{
    return p == NULL ? NULL : &((ms_datfile *)p)->base;
}

void *CSharp_ms_datfile_getMascotOptions(void *p)
{
    return p == NULL ? NULL : &((ms_datfile *)p)->options;
}

void *CSharp_ms_mascotoptions_SWIGUpcast(void *p)
{
    return p == NULL ? NULL : &((ms_mascotoptions *)p)->base;
}

/* The marshaller frees a returned string, so each call returns a fresh copy ("" when unset). */
char *CSharp_ms_mascotoptions_getSearchSubmitAcceptedFileTypes(void *p)
{
    ms_mascotoptions *opt = p;
    const char *value = opt != NULL ? opt->base.search_submit_accepted_file_types : NULL;
    return strdup(value != NULL ? value : "");
}
