' TEMPORARY while the editor forms are brought into the build (one line each is removed by its issue).
